Partial Class dormevanInfoTab
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents paBody As dormevanPanel
    Friend WithEvents picImg As System.Windows.Forms.PictureBox
    Friend WithEvents paTop As dormevanPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label

    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanInfoTab))
        Me.paBody = New melteLix.dormevanPanel()
        Me.picImg = New System.Windows.Forms.PictureBox()
        Me.paTop = New melteLix.dormevanPanel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.paBody.SuspendLayout()
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'paBody
        '
        Me.paBody.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paBody.BackColor2 = System.Drawing.SystemColors.Control
        Me.paBody.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.paBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paBody.Controls.Add(Me.picImg)
        Me.paBody.Controls.Add(Me.paTop)
        Me.paBody.Controls.Add(Me.lblText)
        Me.paBody.CurveMode = CornerCurveMode.None
        resources.ApplyResources(Me.paBody, "paBody")
        Me.paBody.GradientMode = LinearGradientMode.Horizontal
        Me.paBody.Name = "paBody"
        '
        'picImg
        '
        Me.picImg.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picImg, "picImg")
        Me.picImg.Name = "picImg"
        Me.picImg.TabStop = False
        '
        'paTop
        '
        Me.paTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.paTop.BackColor2 = System.Drawing.SystemColors.Control
        Me.paTop.BorderColor = System.Drawing.Color.Black
        Me.paTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paTop.Controls.Add(Me.lblTitle)
        Me.paTop.CurveMode = CornerCurveMode.None
        resources.ApplyResources(Me.paTop, "paTop")
        Me.paTop.GradientMode = LinearGradientMode.Vertical
        Me.paTop.Name = "paTop"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'lblText
        '
        Me.lblText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.Name = "lblText"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "")
        '
        'dormevanInfoTab
        '
        Me.Controls.Add(Me.paBody)
        Me.Name = "dormevanInfoTab"
        resources.ApplyResources(Me, "$this")
        Me.paBody.ResumeLayout(False)
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
