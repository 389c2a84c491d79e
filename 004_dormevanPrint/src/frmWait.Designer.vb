Partial Class frmWait
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        Application.DoEvents()
        Me.Cursor = Cursors.Default

        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private WithEvents picClock As System.Windows.Forms.PictureBox
    Private WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents paInfo As melteLix.dormevanPanel
    Friend WithEvents picIni As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWait))
        Me.paInfo = New melteLix.dormevanPanel()
        Me.picIni = New System.Windows.Forms.PictureBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.picClock = New System.Windows.Forms.PictureBox()
        Me.paInfo.SuspendLayout()
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'paInfo
        '
        Me.paInfo.BackColor = System.Drawing.Color.White
        Me.paInfo.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.paInfo.BorderColor = System.Drawing.Color.Black
        Me.paInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paInfo.BorderWidth = 2
        Me.paInfo.Controls.Add(Me.picIni)
        Me.paInfo.Controls.Add(Me.lblMessage)
        Me.paInfo.Controls.Add(Me.picPrint)
        Me.paInfo.Controls.Add(Me.picClock)
        Me.paInfo.Curvature = 5
        Me.paInfo.CurveMode = melteLix.CornerCurveMode.All
        Me.paInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paInfo.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paInfo.Location = New System.Drawing.Point(0, 0)
        Me.paInfo.Name = "paInfo"
        Me.paInfo.Size = New System.Drawing.Size(304, 144)
        Me.paInfo.TabIndex = 2
        '
        'picIni
        '
        Me.picIni.BackColor = System.Drawing.Color.Transparent
        Me.picIni.Image = CType(resources.GetObject("picIni.Image"), System.Drawing.Image)
        Me.picIni.Location = New System.Drawing.Point(8, 32)
        Me.picIni.Name = "picIni"
        Me.picIni.Size = New System.Drawing.Size(88, 88)
        Me.picIni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIni.TabIndex = 5
        Me.picIni.TabStop = False
        Me.picIni.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMessage.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Location = New System.Drawing.Point(120, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(168, 112)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "Un Momento Por Favor"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picPrint
        '
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(8, 32)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(88, 88)
        Me.picPrint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPrint.TabIndex = 4
        Me.picPrint.TabStop = False
        Me.picPrint.Visible = False
        '
        'picClock
        '
        Me.picClock.Image = CType(resources.GetObject("picClock.Image"), System.Drawing.Image)
        Me.picClock.Location = New System.Drawing.Point(8, 32)
        Me.picClock.Name = "picClock"
        Me.picClock.Size = New System.Drawing.Size(88, 88)
        Me.picClock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClock.TabIndex = 2
        Me.picClock.TabStop = False
        '
        'frmWait
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DeepPink
        Me.ClientSize = New System.Drawing.Size(304, 144)
        Me.Controls.Add(Me.paInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmWait"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.DeepPink
        Me.paInfo.ResumeLayout(False)
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
