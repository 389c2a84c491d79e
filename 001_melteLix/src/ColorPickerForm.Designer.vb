Option Compare Text
Partial Class ColorPickerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblHtmlName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRgbName As System.Windows.Forms.Label
    Friend WithEvents Pallet As melteLix.dormevanPallet
    Friend WithEvents trbRed As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents trbGreen As System.Windows.Forms.TrackBar
    Friend WithEvents trbBlue As System.Windows.Forms.TrackBar
    Friend WithEvents txtRed As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtGreen As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBlue As System.Windows.Forms.TextBox
    Friend WithEvents Preview As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorPickerForm))
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Pallet = New melteLix.dormevanPallet
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBlue = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtGreen = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtRed = New System.Windows.Forms.TextBox
        Me.trbBlue = New System.Windows.Forms.TrackBar
        Me.trbGreen = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.trbRed = New System.Windows.Forms.TrackBar
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRgbName = New System.Windows.Forms.Label
        Me.lblHtmlName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Preview = New System.Windows.Forms.Panel
        Me.TabPage1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.trbBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Pallet)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'Pallet
        '
        Me.Pallet.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Pallet, "Pallet")
        Me.Pallet.Name = "Pallet"
        Me.Pallet.selectedNumber = 0
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.txtBlue)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.txtGreen)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.txtRed)
        Me.TabPage3.Controls.Add(Me.trbBlue)
        Me.TabPage3.Controls.Add(Me.trbGreen)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.trbRed)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtBlue
        '
        resources.ApplyResources(Me.txtBlue, "txtBlue")
        Me.txtBlue.Name = "txtBlue"
        Me.txtBlue.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtGreen
        '
        resources.ApplyResources(Me.txtGreen, "txtGreen")
        Me.txtGreen.Name = "txtGreen"
        Me.txtGreen.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtRed
        '
        resources.ApplyResources(Me.txtRed, "txtRed")
        Me.txtRed.Name = "txtRed"
        Me.txtRed.ReadOnly = True
        '
        'trbBlue
        '
        resources.ApplyResources(Me.trbBlue, "trbBlue")
        Me.trbBlue.Maximum = 255
        Me.trbBlue.Name = "trbBlue"
        Me.trbBlue.TickFrequency = 15
        Me.trbBlue.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'trbGreen
        '
        resources.ApplyResources(Me.trbGreen, "trbGreen")
        Me.trbGreen.Maximum = 255
        Me.trbGreen.Name = "trbGreen"
        Me.trbGreen.TickFrequency = 15
        Me.trbGreen.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'trbRed
        '
        resources.ApplyResources(Me.trbRed, "trbRed")
        Me.trbRed.Maximum = 255
        Me.trbRed.Name = "trbRed"
        Me.trbRed.TickFrequency = 15
        Me.trbRed.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblRgbName)
        Me.GroupBox1.Controls.Add(Me.lblHtmlName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblRgbName
        '
        resources.ApplyResources(Me.lblRgbName, "lblRgbName")
        Me.lblRgbName.Name = "lblRgbName"
        '
        'lblHtmlName
        '
        resources.ApplyResources(Me.lblHtmlName, "lblHtmlName")
        Me.lblHtmlName.Name = "lblHtmlName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Preview
        '
        Me.Preview.BackColor = System.Drawing.SystemColors.Control
        Me.Preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Preview, "Preview")
        Me.Preview.Name = "Preview"
        '
        'ColorPickerForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.Preview)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorPickerForm"
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.trbBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
