<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As melteLix.dormevanPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btCancel As melteLix.dormevanButton
    Friend WithEvents btOK As melteLix.dormevanButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btRecuperacion As melteLix.dormevanButton
    Friend WithEvents txtPassword As melteLix.dormevanTextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.Panel1 = New melteLix.dormevanPanel()
        Me.btRecuperacion = New melteLix.dormevanButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New melteLix.dormevanTextBox()
        Me.btCancel = New melteLix.dormevanButton()
        Me.btOK = New melteLix.dormevanButton()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackColor2 = System.Drawing.Color.Gray
        Me.Panel1.BorderColor = System.Drawing.Color.DarkGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.BorderWidth = 2
        Me.Panel1.Controls.Add(Me.btRecuperacion)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Controls.Add(Me.lblPassword)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Curvature = 10
        Me.Panel1.CurveMode = melteLix.CornerCurveMode.[True]
        Me.Panel1.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'btRecuperacion
        '
        resources.ApplyResources(Me.btRecuperacion, "btRecuperacion")
        Me.btRecuperacion.BorderColor = System.Drawing.Color.DarkGray
        Me.btRecuperacion.BorderWidth = 0.5!
        Me.btRecuperacion.ForeColor = System.Drawing.Color.Navy
        Me.btRecuperacion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btRecuperacion.Name = "btRecuperacion"
        Me.ToolTip1.SetToolTip(Me.btRecuperacion, resources.GetString("btRecuperacion.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.BorderColor = System.Drawing.Color.DarkGray
        Me.txtPassword.ForeColor = System.Drawing.Color.Black
        Me.txtPassword.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtPassword.Name = "txtPassword"
        Me.ToolTip1.SetToolTip(Me.txtPassword, resources.GetString("txtPassword.ToolTip"))
        '
        'btCancel
        '
        resources.ApplyResources(Me.btCancel, "btCancel")
        Me.btCancel.BorderColor = System.Drawing.Color.DarkGray
        Me.btCancel.BorderWidth = 0.5!
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.ForeColor = System.Drawing.Color.Navy
        Me.btCancel.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btCancel.Name = "btCancel"
        Me.ToolTip1.SetToolTip(Me.btCancel, resources.GetString("btCancel.ToolTip"))
        '
        'btOK
        '
        resources.ApplyResources(Me.btOK, "btOK")
        Me.btOK.BorderColor = System.Drawing.Color.DarkGray
        Me.btOK.BorderWidth = 0.5!
        Me.btOK.ForeColor = System.Drawing.Color.Navy
        Me.btOK.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btOK.Name = "btOK"
        Me.ToolTip1.SetToolTip(Me.btOK, resources.GetString("btOK.ToolTip"))
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblPassword.ForeColor = System.Drawing.Color.Navy
        Me.lblPassword.Name = "lblPassword"
        Me.ToolTip1.SetToolTip(Me.lblPassword, resources.GetString("lblPassword.ToolTip"))
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'frmLogin
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Blue
        Me.CancelButton = Me.btCancel
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Blue
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
