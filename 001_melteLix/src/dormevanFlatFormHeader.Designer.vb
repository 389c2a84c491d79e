Partial Public Class dormevanFlatFormHeader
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents appIco As System.Windows.Forms.PictureBox
    Friend WithEvents closeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents maximizeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents minimizeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents systemMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents restoreMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents moveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents sizeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents minimizeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents maximizeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents closeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TitlePanel As dormevanPanel
    Friend WithEvents informationIcon As System.Windows.Forms.PictureBox
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanFlatFormHeader))
        Me.systemMenu = New System.Windows.Forms.ContextMenu
        Me.restoreMenuItem = New System.Windows.Forms.MenuItem
        Me.moveMenuItem = New System.Windows.Forms.MenuItem
        Me.sizeMenuItem = New System.Windows.Forms.MenuItem
        Me.minimizeMenuItem = New System.Windows.Forms.MenuItem
        Me.maximizeMenuItem = New System.Windows.Forms.MenuItem
        Me.menuItem6 = New System.Windows.Forms.MenuItem
        Me.closeMenuItem = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.informationIcon = New System.Windows.Forms.PictureBox
        Me.minimizeIcon = New System.Windows.Forms.PictureBox
        Me.maximizeIcon = New System.Windows.Forms.PictureBox
        Me.closeIcon = New System.Windows.Forms.PictureBox
        Me.TitlePanel = New melteLix.dormevanPanel
        Me.appIco = New System.Windows.Forms.PictureBox
        Me.lblText = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.informationIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minimizeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maximizeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.closeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TitlePanel.SuspendLayout()
        CType(Me.appIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'systemMenu
        '
        Me.systemMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.restoreMenuItem, Me.moveMenuItem, Me.sizeMenuItem, Me.minimizeMenuItem, Me.maximizeMenuItem, Me.menuItem6, Me.closeMenuItem})
        '
        'restoreMenuItem
        '
        Me.restoreMenuItem.Index = 0
        resources.ApplyResources(Me.restoreMenuItem, "restoreMenuItem")
        '
        'moveMenuItem
        '
        resources.ApplyResources(Me.moveMenuItem, "moveMenuItem")
        Me.moveMenuItem.Index = 1
        '
        'sizeMenuItem
        '
        resources.ApplyResources(Me.sizeMenuItem, "sizeMenuItem")
        Me.sizeMenuItem.Index = 2
        '
        'minimizeMenuItem
        '
        Me.minimizeMenuItem.Index = 3
        resources.ApplyResources(Me.minimizeMenuItem, "minimizeMenuItem")
        '
        'maximizeMenuItem
        '
        Me.maximizeMenuItem.Index = 4
        resources.ApplyResources(Me.maximizeMenuItem, "maximizeMenuItem")
        '
        'menuItem6
        '
        Me.menuItem6.Index = 5
        resources.ApplyResources(Me.menuItem6, "menuItem6")
        '
        'closeMenuItem
        '
        Me.closeMenuItem.DefaultItem = True
        Me.closeMenuItem.Index = 6
        resources.ApplyResources(Me.closeMenuItem, "closeMenuItem")
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.White
        '
        'informationIcon
        '
        Me.informationIcon.BackColor = System.Drawing.Color.Transparent
        Me.informationIcon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.informationIcon, "informationIcon")
        Me.informationIcon.Name = "informationIcon"
        Me.informationIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.informationIcon, resources.GetString("informationIcon.ToolTip"))
        '
        'minimizeIcon
        '
        Me.minimizeIcon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.minimizeIcon, "minimizeIcon")
        Me.minimizeIcon.Name = "minimizeIcon"
        Me.minimizeIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.minimizeIcon, resources.GetString("minimizeIcon.ToolTip"))
        '
        'maximizeIcon
        '
        Me.maximizeIcon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.maximizeIcon, "maximizeIcon")
        Me.maximizeIcon.Name = "maximizeIcon"
        Me.maximizeIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.maximizeIcon, resources.GetString("maximizeIcon.ToolTip"))
        '
        'closeIcon
        '
        Me.closeIcon.BackColor = System.Drawing.Color.Transparent
        Me.closeIcon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.closeIcon, "closeIcon")
        Me.closeIcon.Name = "closeIcon"
        Me.closeIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.closeIcon, resources.GetString("closeIcon.ToolTip"))
        '
        'TitlePanel
        '
        Me.TitlePanel.BackColor = System.Drawing.Color.White
        Me.TitlePanel.BackColor2 = System.Drawing.Color.SlateGray
        Me.TitlePanel.BorderColor = System.Drawing.Color.Black
        Me.TitlePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitlePanel.Controls.Add(Me.appIco)
        Me.TitlePanel.Controls.Add(Me.lblText)
        Me.TitlePanel.Controls.Add(Me.closeIcon)
        Me.TitlePanel.Controls.Add(Me.maximizeIcon)
        Me.TitlePanel.Controls.Add(Me.minimizeIcon)
        Me.TitlePanel.Controls.Add(Me.informationIcon)
        Me.TitlePanel.Controls.Add(Me.Panel1)
        Me.TitlePanel.Curvature = 2
        Me.TitlePanel.CurveMode = melteLix.CornerCurveMode.TopLeft_TopRight
        resources.ApplyResources(Me.TitlePanel, "TitlePanel")
        Me.TitlePanel.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.TitlePanel.Name = "TitlePanel"
        '
        'appIco
        '
        resources.ApplyResources(Me.appIco, "appIco")
        Me.appIco.Name = "appIco"
        Me.appIco.TabStop = False
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblText.Name = "lblText"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dormevanFlatFormHeader
        '
        Me.Controls.Add(Me.TitlePanel)
        Me.Name = "dormevanFlatFormHeader"
        resources.ApplyResources(Me, "$this")
        CType(Me.informationIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minimizeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maximizeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.closeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TitlePanel.ResumeLayout(False)
        CType(Me.appIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
