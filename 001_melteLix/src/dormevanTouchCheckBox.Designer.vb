<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dormevanTouchCheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.ooCheck = New melteLix.dormevanOnOff
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblInfo.Location = New System.Drawing.Point(25, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(82, 26)
        Me.lblInfo.TabIndex = 44
        Me.lblInfo.Text = "Label"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ooCheck
        '
        Me.ooCheck.Active = False
        Me.ooCheck.BackColor = System.Drawing.Color.Transparent
        Me.ooCheck.Dock = System.Windows.Forms.DockStyle.Left
        Me.ooCheck.Location = New System.Drawing.Point(0, 0)
        Me.ooCheck.Name = "ooCheck"
        Me.ooCheck.Size = New System.Drawing.Size(25, 26)
        Me.ooCheck.TabIndex = 43
        '
        'dormevanTouchCheckBox
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.ooCheck)
        Me.Name = "dormevanTouchCheckBox"
        Me.Size = New System.Drawing.Size(107, 26)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ooCheck As melteLix.dormevanOnOff
    Friend WithEvents lblInfo As System.Windows.Forms.Label

End Class
