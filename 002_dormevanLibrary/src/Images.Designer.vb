Partial Class Images
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public WithEvents imgs As System.Windows.Forms.ImageList

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Images))
        Me.imgs = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgs
        '
        Me.imgs.ImageStream = CType(resources.GetObject("imgs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgs.TransparentColor = System.Drawing.Color.Transparent
        Me.imgs.Images.SetKeyName(0, "")
        Me.imgs.Images.SetKeyName(1, "")
        Me.imgs.Images.SetKeyName(2, "")
        Me.imgs.Images.SetKeyName(3, "")
        Me.imgs.Images.SetKeyName(4, "")
        Me.imgs.Images.SetKeyName(5, "")
        Me.imgs.Images.SetKeyName(6, "")
        Me.imgs.Images.SetKeyName(7, "")
        Me.imgs.Images.SetKeyName(8, "")
        Me.imgs.Images.SetKeyName(9, "")
        Me.imgs.Images.SetKeyName(10, "")
        Me.imgs.Images.SetKeyName(11, "")
        Me.imgs.Images.SetKeyName(12, "")
        Me.imgs.Images.SetKeyName(13, "")
        Me.imgs.Images.SetKeyName(14, "")
        Me.imgs.Images.SetKeyName(15, "")
        Me.imgs.Images.SetKeyName(16, "")
        Me.imgs.Images.SetKeyName(17, "")
        Me.imgs.Images.SetKeyName(18, "")
        Me.imgs.Images.SetKeyName(19, "")
        Me.imgs.Images.SetKeyName(20, "")
        Me.imgs.Images.SetKeyName(21, "")
        Me.imgs.Images.SetKeyName(22, "")
        Me.imgs.Images.SetKeyName(23, "")
        Me.imgs.Images.SetKeyName(24, "")
        Me.imgs.Images.SetKeyName(25, "")
        Me.imgs.Images.SetKeyName(26, "")
        Me.imgs.Images.SetKeyName(27, "")
        Me.imgs.Images.SetKeyName(28, "")
        Me.imgs.Images.SetKeyName(29, "")
        Me.imgs.Images.SetKeyName(30, "")
        Me.imgs.Images.SetKeyName(31, "")
        Me.imgs.Images.SetKeyName(32, "")
        Me.imgs.Images.SetKeyName(33, "")
        Me.imgs.Images.SetKeyName(34, "")
        Me.imgs.Images.SetKeyName(35, "Download_fluo.ico")
        Me.imgs.Images.SetKeyName(36, "Untitled.png")
        Me.imgs.Images.SetKeyName(37, "excel1.ico")
        Me.imgs.Images.SetKeyName(38, "word .ico")
        Me.imgs.Images.SetKeyName(39, "html_page_accept.ico")
        Me.imgs.Images.SetKeyName(40, "Exel.ico")
        Me.imgs.Images.SetKeyName(41, "Word.ico")
        '
        'Images
        '
        Me.Name = "Images"
        Me.Size = New System.Drawing.Size(168, 152)
        Me.ResumeLayout(False)

    End Sub

End Class
