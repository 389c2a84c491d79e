Option Explicit On 
Option Strict On

Partial Friend Class frmNotify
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

    Friend WithEvents paBody As melteLix.dormevanPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents picImg As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents paTop As melteLix.dormevanPanel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotify))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.paBody = New melteLix.dormevanPanel
        Me.lblText = New System.Windows.Forms.Label
        Me.picImg = New System.Windows.Forms.PictureBox
        Me.paTop = New melteLix.dormevanPanel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.paBody.SuspendLayout()
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paTop.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ImageList.Images.SetKeyName(7, "")
        Me.ImageList.Images.SetKeyName(8, "")
        Me.ImageList.Images.SetKeyName(9, "")
        Me.ImageList.Images.SetKeyName(10, "")
        Me.ImageList.Images.SetKeyName(11, "")
        Me.ImageList.Images.SetKeyName(12, "")
        Me.ImageList.Images.SetKeyName(13, "")
        Me.ImageList.Images.SetKeyName(14, "")
        Me.ImageList.Images.SetKeyName(15, "")
        Me.ImageList.Images.SetKeyName(16, "chart.png")
        '
        'paBody
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.paBody.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paBody.BackColor2 = System.Drawing.SystemColors.Control
        Me.paBody.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.paBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paBody.BorderWidth = 2
        Me.paBody.Controls.Add(Me.lblText)
        Me.paBody.Controls.Add(Me.picImg)
        Me.paBody.Controls.Add(Me.paTop)
        Me.paBody.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.paBody, "paBody")
        Me.paBody.GradientMode = LinearGradientMode.Horizontal
        Me.paBody.Name = "paBody"
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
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
        'paTop
        '
        resources.ApplyResources(Me.paTop, "paTop")
        Me.paTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.paTop.BackColor2 = System.Drawing.SystemColors.Control
        Me.paTop.BorderColor = System.Drawing.Color.Transparent
        Me.paTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paTop.BorderWidth = 0
        Me.paTop.Controls.Add(Me.lblTitle)
        Me.paTop.CurveMode = melteLix.CornerCurveMode.None
        Me.paTop.GradientMode = LinearGradientMode.Vertical
        Me.paTop.Name = "paTop"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'frmNotify
        '
        Me.CausesValidation = False
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.paBody)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmNotify"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.paBody.ResumeLayout(False)
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
