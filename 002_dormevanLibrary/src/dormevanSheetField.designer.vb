<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dormevanSheetField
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
        Me.components = New System.ComponentModel.Container
        Me.lblName = New System.Windows.Forms.Label
        Me.lblUp = New System.Windows.Forms.Label
        Me.lblLeft = New System.Windows.Forms.Label
        Me.lblLen = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckCut = New melteLix.dormevanCheckBox
        Me.nudUp = New melteLix.dormevanNumericUpDown
        Me.nudLeft = New melteLix.dormevanNumericUpDown
        Me.nudLen = New melteLix.dormevanNumericUpDown
        CType(Me.nudUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblName.Location = New System.Drawing.Point(8, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(34, 13)
        Me.lblName.TabIndex = 4
        Me.lblName.Tag = "1"
        Me.lblName.Text = "Field"
        Me.ToolTip1.SetToolTip(Me.lblName, "Nombre del campo")
        '
        'lblUp
        '
        Me.lblUp.AutoSize = True
        Me.lblUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUp.Location = New System.Drawing.Point(90, 6)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(37, 13)
        Me.lblUp.TabIndex = 5
        Me.lblUp.Tag = "1"
        Me.lblUp.Text = "Arriba:"
        Me.ToolTip1.SetToolTip(Me.lblUp, "Posición de altura")
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLeft.Location = New System.Drawing.Point(209, 6)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(53, 13)
        Me.lblLeft.TabIndex = 6
        Me.lblLeft.Tag = "1"
        Me.lblLeft.Text = "Izquierda:"
        Me.ToolTip1.SetToolTip(Me.lblLeft, "Posición izquierda-Derecha")
        '
        'lblLen
        '
        Me.lblLen.AutoSize = True
        Me.lblLen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLen.Location = New System.Drawing.Point(339, 6)
        Me.lblLen.Name = "lblLen"
        Me.lblLen.Size = New System.Drawing.Size(37, 13)
        Me.lblLen.TabIndex = 7
        Me.lblLen.Tag = "1"
        Me.lblLen.Text = "Largo:"
        Me.ToolTip1.SetToolTip(Me.lblLen, "Cantidad máxima de letras que permitirá el campo")
        '
        'ckCut
        '
        Me.ckCut.AutoSize = True
        Me.ckCut.Checked = True
        Me.ckCut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckCut.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckCut.Location = New System.Drawing.Point(461, 8)
        Me.ckCut.Name = "ckCut"
        Me.ckCut.Size = New System.Drawing.Size(12, 11)
        Me.ckCut.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ckCut, "Indica que el contenido del campo NO debe cortarse al llegar al máximo permitido" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Si está desmarcado, se cortará el texto al llegar al má" & _
                "ximo definido")
        Me.ckCut.UseVisualStyleBackColor = True
        '
        'nudUp
        '
        Me.nudUp.BorderColor = System.Drawing.Color.LightGray
        Me.nudUp.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudUp.Location = New System.Drawing.Point(129, 4)
        Me.nudUp.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudUp.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudUp.Name = "nudUp"
        Me.nudUp.Size = New System.Drawing.Size(74, 20)
        Me.nudUp.TabIndex = 8
        '
        'nudLeft
        '
        Me.nudLeft.BorderColor = System.Drawing.Color.LightGray
        Me.nudLeft.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudLeft.Location = New System.Drawing.Point(259, 4)
        Me.nudLeft.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudLeft.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudLeft.Name = "nudLeft"
        Me.nudLeft.Size = New System.Drawing.Size(74, 20)
        Me.nudLeft.TabIndex = 9
        '
        'nudLen
        '
        Me.nudLen.BorderColor = System.Drawing.Color.LightGray
        Me.nudLen.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudLen.Location = New System.Drawing.Point(377, 4)
        Me.nudLen.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudLen.Name = "nudLen"
        Me.nudLen.Size = New System.Drawing.Size(74, 20)
        Me.nudLen.TabIndex = 10
        Me.nudLen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'dormevanSheetField
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ckCut)
        Me.Controls.Add(Me.nudLen)
        Me.Controls.Add(Me.nudLeft)
        Me.Controls.Add(Me.nudUp)
        Me.Controls.Add(Me.lblLen)
        Me.Controls.Add(Me.lblLeft)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.lblName)
        Me.Name = "dormevanSheetField"
        Me.Size = New System.Drawing.Size(481, 28)
        CType(Me.nudUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents lblLeft As System.Windows.Forms.Label
    Friend WithEvents lblLen As System.Windows.Forms.Label
    Friend WithEvents nudUp As melteLix.dormevanNumericUpDown
    Friend WithEvents nudLeft As melteLix.dormevanNumericUpDown
    Friend WithEvents nudLen As melteLix.dormevanNumericUpDown
    Friend WithEvents ckCut As melteLix.dormevanCheckBox

End Class
