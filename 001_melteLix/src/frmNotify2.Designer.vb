Partial Class frmNotify2
#Region " Wondows Forms "
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    'Form invalida a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents picImg As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotify2))
        Me.lblText = New System.Windows.Forms.Label
        Me.picImg = New System.Windows.Forms.PictureBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblText.Name = "lblText"
        '
        'picImg
        '
        Me.picImg.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picImg, "picImg")
        Me.picImg.Name = "picImg"
        Me.picImg.TabStop = False
        '
        'Timer
        '
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "002.ico")
        Me.ImageList.Images.SetKeyName(1, "20070627-google-docs.png")
        Me.ImageList.Images.SetKeyName(2, "access.ico")
        Me.ImageList.Images.SetKeyName(3, "Ad Aware SE.png")
        Me.ImageList.Images.SetKeyName(4, "1010-error[1].png")
        Me.ImageList.Images.SetKeyName(5, "actualiser.png")
        Me.ImageList.Images.SetKeyName(6, "date.png")
        Me.ImageList.Images.SetKeyName(7, "Enveloppe.png")
        Me.ImageList.Images.SetKeyName(8, "AlienAqua avedesk.png")
        Me.ImageList.Images.SetKeyName(9, "error.png")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'frmNotify2
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CausesValidation = False
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picImg)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Name = "frmNotify2"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
#End Region

End Class
