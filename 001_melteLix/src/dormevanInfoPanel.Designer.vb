Partial Class dormevanInfoPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents paInfo As dormevanPanel
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents rlblInfo As dormevanRotatingLabel
    Friend WithEvents lblBorde As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanInfoPanel))
        Me.paInfo = New dormevanPanel
        Me.rlblInfo = New dormevanRotatingLabel
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.lblBorde = New System.Windows.Forms.Label
        Me.paInfo.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'paInfo
        '
        Me.paInfo.BackColor = System.Drawing.Color.LightSlateGray
        Me.paInfo.BackColor2 = System.Drawing.SystemColors.Control
        Me.paInfo.BorderColor = System.Drawing.Color.Transparent
        Me.paInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paInfo.BorderWidth = 2
        Me.paInfo.Controls.Add(Me.rlblInfo)
        Me.paInfo.Controls.Add(Me.picImage)
        Me.paInfo.Controls.Add(Me.lblBorde)
        Me.paInfo.CurveMode = CornerCurveMode.None
        resources.ApplyResources(Me.paInfo, "paInfo")
        Me.paInfo.GradientMode = LinearGradientMode.Horizontal
        Me.paInfo.Name = "paInfo"
        '
        'rlblInfo
        '
        resources.ApplyResources(Me.rlblInfo, "rlblInfo")
        Me.rlblInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rlblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rlblInfo.Name = "rlblInfo"
        Me.rlblInfo.quadrantMode = False
        Me.rlblInfo.rotationAngle = 270
        '
        'picImage
        '
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Name = "picImage"
        Me.picImage.TabStop = False
        '
        'lblBorde
        '
        resources.ApplyResources(Me.lblBorde, "lblBorde")
        Me.lblBorde.Name = "lblBorde"
        '
        'dormevanInfoPanel
        '
        Me.Controls.Add(Me.paInfo)
        Me.Name = "dormevanInfoPanel"
        resources.ApplyResources(Me, "$this")
        Me.paInfo.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
