Imports melteLix
Partial Class frmWait
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Private WithEvents picClock As System.Windows.Forms.PictureBox
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents paInfo As melteLix.dormevanPanel
    Friend WithEvents picIni As System.Windows.Forms.PictureBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWait))
        Me.paInfo = New melteLix.dormevanPanel
        Me.picIni = New System.Windows.Forms.PictureBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.picPrint = New System.Windows.Forms.PictureBox
        Me.picClock = New System.Windows.Forms.PictureBox
        Me.paInfo.SuspendLayout()
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'paInfo
        '
        Me.paInfo.BackColor = System.Drawing.Color.Black
        Me.paInfo.BackColor2 = System.Drawing.Color.Black
        Me.paInfo.BorderColor = System.Drawing.Color.Orange
        Me.paInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paInfo.BorderWidth = 2
        Me.paInfo.Controls.Add(Me.picIni)
        Me.paInfo.Controls.Add(Me.lblMessage)
        Me.paInfo.Controls.Add(Me.picPrint)
        Me.paInfo.Controls.Add(Me.picClock)
        Me.paInfo.Curvature = 10
        Me.paInfo.CurveMode = melteLix.CornerCurveMode.All
        resources.ApplyResources(Me.paInfo, "paInfo")
        Me.paInfo.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paInfo.Name = "paInfo"
        '
        'picIni
        '
        Me.picIni.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picIni, "picIni")
        Me.picIni.Name = "picIni"
        Me.picIni.TabStop = False
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMessage.ForeColor = System.Drawing.Color.Orange
        Me.lblMessage.Name = "lblMessage"
        '
        'picPrint
        '
        resources.ApplyResources(Me.picPrint, "picPrint")
        Me.picPrint.Name = "picPrint"
        Me.picPrint.TabStop = False
        '
        'picClock
        '
        resources.ApplyResources(Me.picClock, "picClock")
        Me.picClock.Name = "picClock"
        Me.picClock.TabStop = False
        '
        'frmWait
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.DeepPink
        Me.Controls.Add(Me.paInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmWait"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.DeepPink
        Me.paInfo.ResumeLayout(False)
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
