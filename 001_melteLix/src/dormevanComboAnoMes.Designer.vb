<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dormevanComboAnoMes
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

    Friend WithEvents btShow As melteLix.dormevanButton
    Friend WithEvents paTop1 As System.Windows.Forms.Panel
    Friend WithEvents paPanel As melteLix.dormevanPanel
    Friend WithEvents paTop As System.Windows.Forms.Panel
    Friend WithEvents btRight As melteLix.dormevanButton
    Friend WithEvents btLeft As melteLix.dormevanButton
    Friend WithEvents lvMeses As System.Windows.Forms.ListView
    Private WithEvents AnoMes1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblAnoMes As System.Windows.Forms.Label
    Friend WithEvents lblValue As melteLix.dormevanTextBox
    Private WithEvents AnoC As System.Windows.Forms.ColumnHeader
    Friend WithEvents btLeft2 As dormevanButton
    Friend WithEvents btRight2 As dormevanButton
    Friend WithEvents MesC As System.Windows.Forms.ColumnHeader

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanComboAnoMes))
        Me.btShow = New melteLix.dormevanButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.paTop1 = New System.Windows.Forms.Panel()
        Me.lblValue = New melteLix.dormevanTextBox()
        Me.btLeft2 = New melteLix.dormevanButton()
        Me.btRight2 = New melteLix.dormevanButton()
        Me.paPanel = New melteLix.dormevanPanel()
        Me.lvMeses = New System.Windows.Forms.ListView()
        Me.AnoMes1 = New System.Windows.Forms.ColumnHeader()
        Me.AnoC = New System.Windows.Forms.ColumnHeader()
        Me.MesC = New System.Windows.Forms.ColumnHeader()
        Me.paTop = New System.Windows.Forms.Panel()
        Me.lblAnoMes = New System.Windows.Forms.Label()
        Me.btRight = New melteLix.dormevanButton()
        Me.btLeft = New melteLix.dormevanButton()
        Me.paTop1.SuspendLayout()
        Me.paPanel.SuspendLayout()
        Me.paTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btShow
        '
        Me.btShow.BorderColor = System.Drawing.Color.LightGray
        Me.btShow.BorderWidth = 0.5!
        resources.ApplyResources(Me.btShow, "btShow")
        Me.btShow.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btShow.ImageList = Me.ImageList1
        Me.btShow.Name = "btShow"
        Me.btShow.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "24_arrow_previous.png")
        Me.ImageList1.Images.SetKeyName(1, "24_arrow_next.png")
        Me.ImageList1.Images.SetKeyName(2, "tick_circle_frame.png")
        '
        'paTop1
        '
        Me.paTop1.BackColor = System.Drawing.Color.Transparent
        Me.paTop1.Controls.Add(Me.lblValue)
        Me.paTop1.Controls.Add(Me.btShow)
        Me.paTop1.Controls.Add(Me.btLeft2)
        Me.paTop1.Controls.Add(Me.btRight2)
        resources.ApplyResources(Me.paTop1, "paTop1")
        Me.paTop1.Name = "paTop1"
        '
        'lblValue
        '
        Me.lblValue.BackColor = System.Drawing.Color.White
        Me.lblValue.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.lblValue, "lblValue")
        Me.lblValue.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.lblValue.Name = "lblValue"
        Me.lblValue.ReadOnly = True
        '
        'btLeft2
        '
        Me.btLeft2.BorderColor = System.Drawing.Color.LightGray
        Me.btLeft2.BorderWidth = 0.5!
        resources.ApplyResources(Me.btLeft2, "btLeft2")
        Me.btLeft2.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btLeft2.ImageList = Me.ImageList1
        Me.btLeft2.Name = "btLeft2"
        '
        'btRight2
        '
        Me.btRight2.BorderColor = System.Drawing.Color.LightGray
        Me.btRight2.BorderWidth = 0.5!
        resources.ApplyResources(Me.btRight2, "btRight2")
        Me.btRight2.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btRight2.ImageList = Me.ImageList1
        Me.btRight2.Name = "btRight2"
        '
        'paPanel
        '
        Me.paPanel.BackColor = System.Drawing.Color.White
        Me.paPanel.BackColor2 = System.Drawing.SystemColors.Control
        Me.paPanel.BorderColor = System.Drawing.Color.Black
        Me.paPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paPanel.Controls.Add(Me.lvMeses)
        Me.paPanel.Controls.Add(Me.paTop)
        Me.paPanel.CurveMode = CornerCurveMode.None
        resources.ApplyResources(Me.paPanel, "paPanel")
        Me.paPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.paPanel.Name = "paPanel"
        '
        'lvMeses
        '
        Me.lvMeses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvMeses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AnoMes1, Me.AnoC, Me.MesC})
        resources.ApplyResources(Me.lvMeses, "lvMeses")
        Me.lvMeses.FullRowSelect = True
        Me.lvMeses.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvMeses.HoverSelection = True
        Me.lvMeses.MultiSelect = False
        Me.lvMeses.Name = "lvMeses"
        Me.lvMeses.UseCompatibleStateImageBehavior = False
        Me.lvMeses.View = System.Windows.Forms.View.Details
        '
        'AnoMes1
        '
        resources.ApplyResources(Me.AnoMes1, "AnoMes1")
        '
        'AnoC
        '
        resources.ApplyResources(Me.AnoC, "AnoC")
        '
        'MesC
        '
        resources.ApplyResources(Me.MesC, "MesC")
        '
        'paTop
        '
        Me.paTop.Controls.Add(Me.lblAnoMes)
        Me.paTop.Controls.Add(Me.btRight)
        Me.paTop.Controls.Add(Me.btLeft)
        resources.ApplyResources(Me.paTop, "paTop")
        Me.paTop.Name = "paTop"
        '
        'lblAnoMes
        '
        resources.ApplyResources(Me.lblAnoMes, "lblAnoMes")
        Me.lblAnoMes.Name = "lblAnoMes"
        '
        'btRight
        '
        Me.btRight.BorderColor = System.Drawing.Color.LightGray
        Me.btRight.BorderWidth = 0.5!
        resources.ApplyResources(Me.btRight, "btRight")
        Me.btRight.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btRight.ImageList = Me.ImageList1
        Me.btRight.Name = "btRight"
        '
        'btLeft
        '
        Me.btLeft.BorderColor = System.Drawing.Color.LightGray
        Me.btLeft.BorderWidth = 0.5!
        resources.ApplyResources(Me.btLeft, "btLeft")
        Me.btLeft.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btLeft.ImageList = Me.ImageList1
        Me.btLeft.Name = "btLeft"
        '
        'dormevanComboAnoMes
        '
        Me.Controls.Add(Me.paPanel)
        Me.Controls.Add(Me.paTop1)
        Me.Name = "dormevanComboAnoMes"
        resources.ApplyResources(Me, "$this")
        Me.paTop1.ResumeLayout(False)
        Me.paTop1.PerformLayout()
        Me.paPanel.ResumeLayout(False)
        Me.paTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
