<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTime
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTime))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTiempo = New melteLix.dormevanLabel()
        Me.DormevanPanel2 = New melteLix.dormevanPanel()
        Me.btC = New melteLix.dormevanButton()
        Me.btMinus = New melteLix.dormevanButton()
        Me.btAceptar = New melteLix.dormevanButton()
        Me.btClose = New melteLix.dormevanButton()
        Me.bt0 = New melteLix.dormevanButton()
        Me.bt3 = New melteLix.dormevanButton()
        Me.bt2 = New melteLix.dormevanButton()
        Me.bt1 = New melteLix.dormevanButton()
        Me.bt6 = New melteLix.dormevanButton()
        Me.bt5 = New melteLix.dormevanButton()
        Me.bt4 = New melteLix.dormevanButton()
        Me.bt9 = New melteLix.dormevanButton()
        Me.bt8 = New melteLix.dormevanButton()
        Me.bt7 = New melteLix.dormevanButton()
        Me.DormevanPanel1 = New melteLix.dormevanPanel()
        Me.DormevanFlatFormHeader1 = New melteLix.dormevanFlatFormHeader()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.DormevanPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblTiempo)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 60)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'lblTiempo
        '
        Me.lblTiempo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTiempo.BorderColor = System.Drawing.Color.Transparent
        Me.lblTiempo.Font = New System.Drawing.Font("Book Antiqua", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiempo.ForeColor = System.Drawing.Color.White
        Me.lblTiempo.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.lblTiempo.Location = New System.Drawing.Point(10, 12)
        Me.lblTiempo.Name = "lblTiempo"
        Me.lblTiempo.Size = New System.Drawing.Size(228, 41)
        Me.lblTiempo.TabIndex = 0
        Me.lblTiempo.Text = "0"
        Me.lblTiempo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DormevanPanel2
        '
        Me.DormevanPanel2.BackColor = System.Drawing.Color.DimGray
        Me.DormevanPanel2.BackColor2 = System.Drawing.Color.DimGray
        Me.DormevanPanel2.BorderColor = System.Drawing.Color.Black
        Me.DormevanPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel2.BorderWidth = 5
        Me.DormevanPanel2.Controls.Add(Me.btC)
        Me.DormevanPanel2.Controls.Add(Me.btMinus)
        Me.DormevanPanel2.Controls.Add(Me.btAceptar)
        Me.DormevanPanel2.Controls.Add(Me.btClose)
        Me.DormevanPanel2.Controls.Add(Me.bt0)
        Me.DormevanPanel2.Controls.Add(Me.bt3)
        Me.DormevanPanel2.Controls.Add(Me.bt2)
        Me.DormevanPanel2.Controls.Add(Me.bt1)
        Me.DormevanPanel2.Controls.Add(Me.bt6)
        Me.DormevanPanel2.Controls.Add(Me.bt5)
        Me.DormevanPanel2.Controls.Add(Me.bt4)
        Me.DormevanPanel2.Controls.Add(Me.bt9)
        Me.DormevanPanel2.Controls.Add(Me.bt8)
        Me.DormevanPanel2.Controls.Add(Me.bt7)
        Me.DormevanPanel2.Controls.Add(Me.GroupBox1)
        Me.DormevanPanel2.Controls.Add(Me.DormevanPanel1)
        Me.DormevanPanel2.CurveMode = melteLix.CornerCurveMode.None
        Me.DormevanPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DormevanPanel2.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel2.Location = New System.Drawing.Point(0, 31)
        Me.DormevanPanel2.Name = "DormevanPanel2"
        Me.DormevanPanel2.Size = New System.Drawing.Size(272, 323)
        Me.DormevanPanel2.TabIndex = 24
        '
        'btC
        '
        Me.btC.BorderColor = System.Drawing.Color.Gainsboro
        Me.btC.BorderWidth = 2.0!
        Me.btC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btC.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btC.ForeColor = System.Drawing.Color.White
        Me.btC.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btC.Location = New System.Drawing.Point(16, 244)
        Me.btC.Name = "btC"
        Me.btC.Size = New System.Drawing.Size(53, 53)
        Me.btC.TabIndex = 38
        Me.btC.Text = "CE"
        Me.btC.UseVisualStyleBackColor = True
        '
        'btMinus
        '
        Me.btMinus.BorderColor = System.Drawing.Color.Gainsboro
        Me.btMinus.BorderWidth = 2.0!
        Me.btMinus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btMinus.ForeColor = System.Drawing.Color.White
        Me.btMinus.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btMinus.Location = New System.Drawing.Point(134, 244)
        Me.btMinus.Name = "btMinus"
        Me.btMinus.Size = New System.Drawing.Size(53, 53)
        Me.btMinus.TabIndex = 37
        Me.btMinus.Text = "-"
        Me.btMinus.UseVisualStyleBackColor = True
        '
        'btAceptar
        '
        Me.btAceptar.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAceptar.BorderWidth = 2.0!
        Me.btAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAceptar.ForeColor = System.Drawing.Color.White
        Me.btAceptar.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btAceptar.Location = New System.Drawing.Point(206, 67)
        Me.btAceptar.Name = "btAceptar"
        Me.btAceptar.Size = New System.Drawing.Size(53, 53)
        Me.btAceptar.TabIndex = 35
        Me.btAceptar.Text = "OK"
        Me.btAceptar.UseVisualStyleBackColor = True
        '
        'btClose
        '
        Me.btClose.BorderColor = System.Drawing.Color.Gainsboro
        Me.btClose.BorderWidth = 2.0!
        Me.btClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClose.ForeColor = System.Drawing.Color.White
        Me.btClose.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btClose.Location = New System.Drawing.Point(206, 126)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(53, 53)
        Me.btClose.TabIndex = 34
        Me.btClose.Text = "X"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'bt0
        '
        Me.bt0.BorderColor = System.Drawing.Color.White
        Me.bt0.BorderWidth = 2.0!
        Me.bt0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt0.ForeColor = System.Drawing.Color.White
        Me.bt0.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt0.Location = New System.Drawing.Point(75, 244)
        Me.bt0.Name = "bt0"
        Me.bt0.Size = New System.Drawing.Size(53, 53)
        Me.bt0.TabIndex = 33
        Me.bt0.Tag = ""
        Me.bt0.Text = "0"
        Me.bt0.UseVisualStyleBackColor = True
        '
        'bt3
        '
        Me.bt3.BorderColor = System.Drawing.Color.White
        Me.bt3.BorderWidth = 2.0!
        Me.bt3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt3.ForeColor = System.Drawing.Color.White
        Me.bt3.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt3.Location = New System.Drawing.Point(134, 185)
        Me.bt3.Name = "bt3"
        Me.bt3.Size = New System.Drawing.Size(53, 53)
        Me.bt3.TabIndex = 32
        Me.bt3.Text = "3"
        Me.bt3.UseVisualStyleBackColor = True
        '
        'bt2
        '
        Me.bt2.BorderColor = System.Drawing.Color.White
        Me.bt2.BorderWidth = 2.0!
        Me.bt2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt2.ForeColor = System.Drawing.Color.White
        Me.bt2.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt2.Location = New System.Drawing.Point(75, 185)
        Me.bt2.Name = "bt2"
        Me.bt2.Size = New System.Drawing.Size(53, 53)
        Me.bt2.TabIndex = 31
        Me.bt2.Text = "2"
        Me.bt2.UseVisualStyleBackColor = True
        '
        'bt1
        '
        Me.bt1.BorderColor = System.Drawing.Color.White
        Me.bt1.BorderWidth = 2.0!
        Me.bt1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt1.ForeColor = System.Drawing.Color.White
        Me.bt1.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt1.Location = New System.Drawing.Point(16, 185)
        Me.bt1.Name = "bt1"
        Me.bt1.Size = New System.Drawing.Size(53, 53)
        Me.bt1.TabIndex = 30
        Me.bt1.Text = "1"
        Me.bt1.UseVisualStyleBackColor = True
        '
        'bt6
        '
        Me.bt6.BorderColor = System.Drawing.Color.White
        Me.bt6.BorderWidth = 2.0!
        Me.bt6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt6.ForeColor = System.Drawing.Color.White
        Me.bt6.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt6.Location = New System.Drawing.Point(134, 126)
        Me.bt6.Name = "bt6"
        Me.bt6.Size = New System.Drawing.Size(53, 53)
        Me.bt6.TabIndex = 29
        Me.bt6.Text = "6"
        Me.bt6.UseVisualStyleBackColor = True
        '
        'bt5
        '
        Me.bt5.BorderColor = System.Drawing.Color.White
        Me.bt5.BorderWidth = 2.0!
        Me.bt5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt5.ForeColor = System.Drawing.Color.White
        Me.bt5.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt5.Location = New System.Drawing.Point(75, 126)
        Me.bt5.Name = "bt5"
        Me.bt5.Size = New System.Drawing.Size(53, 53)
        Me.bt5.TabIndex = 28
        Me.bt5.Text = "5"
        Me.bt5.UseVisualStyleBackColor = True
        '
        'bt4
        '
        Me.bt4.BorderColor = System.Drawing.Color.White
        Me.bt4.BorderWidth = 2.0!
        Me.bt4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt4.ForeColor = System.Drawing.Color.White
        Me.bt4.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt4.Location = New System.Drawing.Point(16, 126)
        Me.bt4.Name = "bt4"
        Me.bt4.Size = New System.Drawing.Size(53, 53)
        Me.bt4.TabIndex = 27
        Me.bt4.Text = "4"
        Me.bt4.UseVisualStyleBackColor = True
        '
        'bt9
        '
        Me.bt9.BorderColor = System.Drawing.Color.White
        Me.bt9.BorderWidth = 2.0!
        Me.bt9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt9.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt9.ForeColor = System.Drawing.Color.White
        Me.bt9.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt9.Location = New System.Drawing.Point(134, 67)
        Me.bt9.Name = "bt9"
        Me.bt9.Size = New System.Drawing.Size(53, 53)
        Me.bt9.TabIndex = 26
        Me.bt9.Text = "9"
        Me.bt9.UseVisualStyleBackColor = True
        '
        'bt8
        '
        Me.bt8.BorderColor = System.Drawing.Color.White
        Me.bt8.BorderWidth = 2.0!
        Me.bt8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt8.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt8.ForeColor = System.Drawing.Color.White
        Me.bt8.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt8.Location = New System.Drawing.Point(75, 67)
        Me.bt8.Name = "bt8"
        Me.bt8.Size = New System.Drawing.Size(53, 53)
        Me.bt8.TabIndex = 25
        Me.bt8.Text = "8"
        Me.bt8.UseVisualStyleBackColor = True
        '
        'bt7
        '
        Me.bt7.BorderColor = System.Drawing.Color.White
        Me.bt7.BorderWidth = 2.0!
        Me.bt7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bt7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt7.ForeColor = System.Drawing.Color.White
        Me.bt7.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.bt7.Location = New System.Drawing.Point(16, 67)
        Me.bt7.Name = "bt7"
        Me.bt7.Size = New System.Drawing.Size(53, 53)
        Me.bt7.TabIndex = 24
        Me.bt7.Text = "7"
        Me.bt7.UseVisualStyleBackColor = True
        '
        'DormevanPanel1
        '
        Me.DormevanPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DormevanPanel1.BackColor = System.Drawing.Color.DimGray
        Me.DormevanPanel1.BackColor2 = System.Drawing.Color.Black
        Me.DormevanPanel1.BorderColor = System.Drawing.Color.White
        Me.DormevanPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.None
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel1.Location = New System.Drawing.Point(4, 303)
        Me.DormevanPanel1.Name = "DormevanPanel1"
        Me.DormevanPanel1.Size = New System.Drawing.Size(263, 16)
        Me.DormevanPanel1.TabIndex = 20
        '
        'DormevanFlatFormHeader1
        '
        Me.DormevanFlatFormHeader1.BorderColor = System.Drawing.Color.Black
        Me.DormevanFlatFormHeader1.BorderWidth = 1
        Me.DormevanFlatFormHeader1.CloseButton = True
        Me.DormevanFlatFormHeader1.CloseWithCloseIcon = True
        Me.DormevanFlatFormHeader1.Color1 = System.Drawing.Color.Black
        Me.DormevanFlatFormHeader1.Color2 = System.Drawing.Color.DimGray
        Me.DormevanFlatFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DormevanFlatFormHeader1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DormevanFlatFormHeader1.InfoButton = False
        Me.DormevanFlatFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.DormevanFlatFormHeader1.MaximizeButton = False
        Me.DormevanFlatFormHeader1.MinimizeButton = False
        Me.DormevanFlatFormHeader1.MoveForm = True
        Me.DormevanFlatFormHeader1.Name = "DormevanFlatFormHeader1"
        Me.DormevanFlatFormHeader1.Size = New System.Drawing.Size(272, 31)
        Me.DormevanFlatFormHeader1.TabIndex = 23
        Me.DormevanFlatFormHeader1.TextCloseIcon = "Cerrar"
        Me.DormevanFlatFormHeader1.TextInfoIcon = "Información"
        Me.DormevanFlatFormHeader1.TextMaximizeIcon = "Maximizar"
        Me.DormevanFlatFormHeader1.TextMinimizeIcon = "Minimizar"
        Me.DormevanFlatFormHeader1.TitleColor = System.Drawing.Color.White
        Me.DormevanFlatFormHeader1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DormevanFlatFormHeader1.TitleText = "Tiempo"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'frmTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 354)
        Me.Controls.Add(Me.DormevanPanel2)
        Me.Controls.Add(Me.DormevanFlatFormHeader1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTime"
        Me.GroupBox1.ResumeLayout(False)
        Me.DormevanPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTiempo As melteLix.dormevanLabel
    Friend WithEvents DormevanPanel2 As melteLix.dormevanPanel
    Friend WithEvents DormevanPanel1 As melteLix.dormevanPanel
    Friend WithEvents DormevanFlatFormHeader1 As melteLix.dormevanFlatFormHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents bt7 As melteLix.dormevanButton
    Friend WithEvents btClose As melteLix.dormevanButton
    Friend WithEvents bt0 As melteLix.dormevanButton
    Friend WithEvents bt3 As melteLix.dormevanButton
    Friend WithEvents bt2 As melteLix.dormevanButton
    Friend WithEvents bt1 As melteLix.dormevanButton
    Friend WithEvents bt6 As melteLix.dormevanButton
    Friend WithEvents bt5 As melteLix.dormevanButton
    Friend WithEvents bt4 As melteLix.dormevanButton
    Friend WithEvents bt9 As melteLix.dormevanButton
    Friend WithEvents bt8 As melteLix.dormevanButton
    Friend WithEvents btAceptar As melteLix.dormevanButton
    Friend WithEvents btMinus As melteLix.dormevanButton
    Friend WithEvents btC As melteLix.dormevanButton
End Class
