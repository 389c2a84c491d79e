Partial Class frmTabla
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose( _
        ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents CColor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents paColors As melteLix.dormevanPanel
    Friend WithEvents btStates As System.Windows.Forms.Button
    Friend WithEvents paTop As melteLix.dormevanPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents paButtons As melteLix.dormevanPanel
    Friend WithEvents ckConfig As melteLix.dormevanCheckBox
    Friend WithEvents btPrint As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btRefresh As System.Windows.Forms.Button
    Friend WithEvents paConfig As melteLix.dormevanPanel
    Friend WithEvents btAjustar As System.Windows.Forms.Button
    Friend WithEvents ckResize As melteLix.dormevanCheckBox
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudMeses As melteLix.dormevanNumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents paTabla As melteLix.dormevanPanel
    Friend WithEvents lvTabla As melteLix.dormevanListView
    Friend WithEvents IDE As System.Windows.Forms.ColumnHeader
    Friend WithEvents NombreE As System.Windows.Forms.ColumnHeader
    Friend WithEvents btColors As System.Windows.Forms.Button
    Friend WithEvents ckReOrder As melteLix.dormevanCheckBox
    Friend WithEvents ckVerToolTips As melteLix.dormevanCheckBox
    Friend WithEvents ckMeses As melteLix.dormevanCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents rbDiscurso As System.Windows.Forms.RadioButton
    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents cboCategorias As melteLix.dormevanMCComboBox
    Friend WithEvents cboSala As melteLix.dormevanMCComboBox
    Friend WithEvents cboPartes As melteLix.dormevanMCComboBox
    Friend WithEvents cboSexo As melteLix.dormevanMCComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckSinInactivos As melteLix.dormevanCheckBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabla))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btOk = New System.Windows.Forms.Button()
        Me.btStates = New System.Windows.Forms.Button()
        Me.btPrint = New System.Windows.Forms.Button()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btRefresh = New System.Windows.Forms.Button()
        Me.btColors = New System.Windows.Forms.Button()
        Me.btAjustar = New System.Windows.Forms.Button()
        Me.ckResize = New melteLix.dormevanCheckBox
        Me.ckReOrder = New melteLix.dormevanCheckBox
        Me.ckVerToolTips = New melteLix.dormevanCheckBox
        Me.ckMeses = New melteLix.dormevanCheckBox
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ckSinInactivos = New melteLix.dormevanCheckBox()
        Me.paColors = New melteLix.dormevanPanel()
        Me.lvLista = New melteLix.dormevanListView
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CColor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.paTop = New melteLix.dormevanPanel()
        Me.cboSexo = New melteLix.dormevanMCComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboPartes = New melteLix.dormevanMCComboBox()
        Me.cboSala = New melteLix.dormevanMCComboBox()
        Me.cboCategorias = New melteLix.dormevanMCComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbDiscurso = New System.Windows.Forms.RadioButton()
        Me.rbCategoria = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.paButtons = New melteLix.dormevanPanel()
        Me.ckConfig = New melteLix.dormevanCheckBox
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCat = New System.Windows.Forms.Label()
        Me.paConfig = New melteLix.dormevanPanel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown()
        Me.nudMesActual = New melteLix.dormevanNumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudMeses = New melteLix.dormevanNumericUpDown()
        Me.paTabla = New melteLix.dormevanPanel()
        Me.lvTabla = New melteLix.dormevanListView()
        Me.IDE = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NombreE = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.paColors.SuspendLayout()
        Me.paTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.paButtons.SuspendLayout()
        Me.paConfig.SuspendLayout()
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paTabla.SuspendLayout()
        Me.SuspendLayout()
        'btOk
        resources.ApplyResources(Me.btOk, "btOk")
        Me.btOk.Name = "btOk"
        Me.ToolTip1.SetToolTip(Me.btOk, resources.GetString("btOk.ToolTip"))
        'btStates
        resources.ApplyResources(Me.btStates, "btStates")
        Me.btStates.Name = "btStates"
        Me.ToolTip1.SetToolTip(Me.btStates, resources.GetString("btStates.ToolTip"))
        'btPrint
        Me.btPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btPrint, "btPrint")
        Me.btPrint.Name = "btPrint"
        Me.ToolTip1.SetToolTip(Me.btPrint, resources.GetString("btPrint.ToolTip"))
        'btCerrar
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        'btRefresh
        Me.btRefresh.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btRefresh, "btRefresh")
        Me.btRefresh.Name = "btRefresh"
        Me.ToolTip1.SetToolTip(Me.btRefresh, resources.GetString("btRefresh.ToolTip"))
        'btColors
        Me.btColors.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btColors, "btColors")
        Me.btColors.Name = "btColors"
        Me.ToolTip1.SetToolTip(Me.btColors, resources.GetString("btColors.ToolTip"))
        'btAjustar
        Me.btAjustar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAjustar, "btAjustar")
        Me.btAjustar.Name = "btAjustar"
        Me.ToolTip1.SetToolTip(Me.btAjustar, resources.GetString("btAjustar.ToolTip"))
        'ckResize
        Me.ckResize.Checked = True
        Me.ckResize.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ckResize, "ckResize")
        Me.ckResize.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckResize.Name = "ckResize"
        Me.ToolTip1.SetToolTip(Me.ckResize, resources.GetString("ckResize.ToolTip"))
        'ckReOrder
        Me.ckReOrder.Checked = True
        Me.ckReOrder.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ckReOrder, "ckReOrder")
        Me.ckReOrder.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckReOrder.Name = "ckReOrder"
        Me.ToolTip1.SetToolTip(Me.ckReOrder, resources.GetString("ckReOrder.ToolTip"))
        'ckVerToolTips
        Me.ckVerToolTips.Checked = True
        Me.ckVerToolTips.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ckVerToolTips, "ckVerToolTips")
        Me.ckVerToolTips.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckVerToolTips.Name = "ckVerToolTips"
        Me.ToolTip1.SetToolTip(Me.ckVerToolTips, resources.GetString("ckVerToolTips.ToolTip"))
        'ckMeses
        resources.ApplyResources(Me.ckMeses, "ckMeses")
        Me.ckMeses.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckMeses.Name = "ckMeses"
        Me.ToolTip1.SetToolTip(Me.ckMeses, resources.GetString("ckMeses.ToolTip"))
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        'ckSinInactivos
        Me.ckSinInactivos.Checked = True
        Me.ckSinInactivos.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ckSinInactivos, "ckSinInactivos")
        Me.ckSinInactivos.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckSinInactivos.Name = "ckSinInactivos"
        Me.ToolTip1.SetToolTip(Me.ckSinInactivos, resources.GetString("ckSinInactivos.ToolTip"))
        'paColors
        Me.paColors.AllowDrop = True
        Me.paColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paColors.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paColors.BorderColor = System.Drawing.Color.DimGray
        Me.paColors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paColors.BorderWidth = 2
        Me.paColors.Controls.Add(Me.btStates)
        Me.paColors.Controls.Add(Me.btOk)
        Me.paColors.Controls.Add(Me.lvLista)
        Me.paColors.Curvature = 10
        Me.paColors.CurveMode = melteLix.CornerCurveMode.None
        Me.paColors.GradientMode = melteLix.LinearGradientMode.Horizontal
        resources.ApplyResources(Me.paColors, "paColors")
        Me.paColors.Name = "paColors"
        'lvLista
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        Me.lvLista.BorderColor = System.Drawing.Color.Empty
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Estado, Me.CColor})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.HideSelection = False
        Me.lvLista.HighlightColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        'Estado
        resources.ApplyResources(Me.Estado, "Estado")
        'CColor
        resources.ApplyResources(Me.CColor, "CColor")
        'paTop
        Me.paTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paTop.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paTop.BorderColor = System.Drawing.Color.Black
        Me.paTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paTop.Controls.Add(Me.cboSexo)
        Me.paTop.Controls.Add(Me.Label4)
        Me.paTop.Controls.Add(Me.cboPartes)
        Me.paTop.Controls.Add(Me.cboSala)
        Me.paTop.Controls.Add(Me.cboCategorias)
        Me.paTop.Controls.Add(Me.GroupBox1)
        Me.paTop.Controls.Add(Me.Label6)
        Me.paTop.Controls.Add(Me.paButtons)
        Me.paTop.Controls.Add(Me.Label5)
        Me.paTop.Controls.Add(Me.lblCat)
        Me.paTop.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.paTop, "paTop")
        Me.paTop.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paTop.Name = "paTop"
        'cboSexo
        Me.cboSexo.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.STANDARD_BLUE
        Me.cboSexo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSexo.ColumnNum = 2
        Me.cboSexo.ColumnWidth = "121;0"
        Me.cboSexo.DisplayMember = "Text"
        Me.cboSexo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSexo.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboSexo.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboSexo.DropDownForeColor = System.Drawing.Color.Black
        Me.cboSexo.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.Style1
        Me.cboSexo.DropDownWidth = 141
        Me.cboSexo.ForeColor = System.Drawing.Color.Black
        Me.cboSexo.GridLineColor = System.Drawing.Color.LightGray
        Me.cboSexo.GridLineHorizontal = False
        Me.cboSexo.GridLineVertical = False
        Me.cboSexo.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboSexo.HighlightBorderOnMouseEvents = True
        Me.cboSexo.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.Manual
        resources.ApplyResources(Me.cboSexo, "cboSexo")
        Me.cboSexo.ManagingFastMouseMoving = True
        Me.cboSexo.ManagingFastMouseMovingInterval = 30
        Me.cboSexo.Name = "cboSexo"
        Me.cboSexo.NormalBorderColor = System.Drawing.Color.Silver
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Orange
        Me.Label4.Name = "Label4"
        'cboPartes
        Me.cboPartes.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.STANDARD_BLUE
        Me.cboPartes.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboPartes.ColumnNum = 1
        Me.cboPartes.ColumnWidth = "121"
        Me.cboPartes.DisplayMember = "Text"
        Me.cboPartes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboPartes.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboPartes.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboPartes.DropDownForeColor = System.Drawing.Color.Black
        Me.cboPartes.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.Style1
        Me.cboPartes.DropDownWidth = 141
        Me.cboPartes.ForeColor = System.Drawing.Color.Black
        Me.cboPartes.GridLineColor = System.Drawing.Color.LightGray
        Me.cboPartes.GridLineHorizontal = False
        Me.cboPartes.GridLineVertical = False
        Me.cboPartes.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboPartes.HighlightBorderOnMouseEvents = True
        Me.cboPartes.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.Manual
        resources.ApplyResources(Me.cboPartes, "cboPartes")
        Me.cboPartes.ManagingFastMouseMoving = True
        Me.cboPartes.ManagingFastMouseMovingInterval = 30
        Me.cboPartes.Name = "cboPartes"
        Me.cboPartes.NormalBorderColor = System.Drawing.Color.Silver
        'cboSala
        Me.cboSala.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.STANDARD_BLUE
        Me.cboSala.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSala.ColumnNum = 1
        Me.cboSala.ColumnWidth = "121"
        Me.cboSala.DisplayMember = "Text"
        Me.cboSala.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSala.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboSala.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboSala.DropDownForeColor = System.Drawing.Color.Black
        Me.cboSala.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.Style1
        Me.cboSala.DropDownWidth = 141
        Me.cboSala.ForeColor = System.Drawing.Color.Black
        Me.cboSala.GridLineColor = System.Drawing.Color.LightGray
        Me.cboSala.GridLineHorizontal = False
        Me.cboSala.GridLineVertical = False
        Me.cboSala.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboSala.HighlightBorderOnMouseEvents = True
        Me.cboSala.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.Manual
        resources.ApplyResources(Me.cboSala, "cboSala")
        Me.cboSala.ManagingFastMouseMoving = True
        Me.cboSala.ManagingFastMouseMovingInterval = 30
        Me.cboSala.Name = "cboSala"
        Me.cboSala.NormalBorderColor = System.Drawing.Color.Silver
        'cboCategorias
        Me.cboCategorias.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.STANDARD_BLUE
        Me.cboCategorias.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboCategorias.ColumnNum = 1
        Me.cboCategorias.ColumnWidth = "121"
        Me.cboCategorias.DisplayMember = "Text"
        Me.cboCategorias.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboCategorias.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboCategorias.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboCategorias.DropDownForeColor = System.Drawing.Color.Black
        Me.cboCategorias.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.Style1
        Me.cboCategorias.DropDownWidth = 141
        Me.cboCategorias.ForeColor = System.Drawing.Color.Black
        Me.cboCategorias.GridLineColor = System.Drawing.Color.LightGray
        Me.cboCategorias.GridLineHorizontal = False
        Me.cboCategorias.GridLineVertical = False
        Me.cboCategorias.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboCategorias.HighlightBorderOnMouseEvents = True
        Me.cboCategorias.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.Manual
        resources.ApplyResources(Me.cboCategorias, "cboCategorias")
        Me.cboCategorias.ManagingFastMouseMoving = True
        Me.cboCategorias.ManagingFastMouseMovingInterval = 30
        Me.cboCategorias.Name = "cboCategorias"
        Me.cboCategorias.NormalBorderColor = System.Drawing.Color.Silver
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.rbDiscurso)
        Me.GroupBox1.Controls.Add(Me.rbCategoria)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        'rbDiscurso
        resources.ApplyResources(Me.rbDiscurso, "rbDiscurso")
        Me.rbDiscurso.ForeColor = System.Drawing.Color.Orange
        Me.rbDiscurso.Name = "rbDiscurso"
        'rbCategoria
        Me.rbCategoria.Checked = True
        resources.ApplyResources(Me.rbCategoria, "rbCategoria")
        Me.rbCategoria.ForeColor = System.Drawing.Color.Orange
        Me.rbCategoria.Name = "rbCategoria"
        Me.rbCategoria.TabStop = True
        'Label6
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Orange
        Me.Label6.Name = "Label6"
        'paButtons
        Me.paButtons.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paButtons.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paButtons.BorderColor = System.Drawing.Color.Black
        Me.paButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paButtons.Controls.Add(Me.btRefresh)
        Me.paButtons.Controls.Add(Me.ckConfig)
        Me.paButtons.Controls.Add(Me.btPrint)
        Me.paButtons.Controls.Add(Me.btCerrar)
        Me.paButtons.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.paButtons, "paButtons")
        Me.paButtons.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paButtons.Name = "paButtons"
        'ckConfig
        resources.ApplyResources(Me.ckConfig, "ckConfig")
        Me.ckConfig.ForeColor = System.Drawing.Color.Orange
        Me.ckConfig.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckConfig.Name = "ckConfig"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        Me.Label5.Name = "Label5"
        'lblCat
        resources.ApplyResources(Me.lblCat, "lblCat")
        Me.lblCat.ForeColor = System.Drawing.Color.Orange
        Me.lblCat.Name = "lblCat"
        'paConfig
        Me.paConfig.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paConfig.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paConfig.BorderColor = System.Drawing.Color.Black
        Me.paConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paConfig.Controls.Add(Me.ckSinInactivos)
        Me.paConfig.Controls.Add(Me.lblInfo)
        Me.paConfig.Controls.Add(Me.ckMeses)
        Me.paConfig.Controls.Add(Me.ckVerToolTips)
        Me.paConfig.Controls.Add(Me.ckReOrder)
        Me.paConfig.Controls.Add(Me.btColors)
        Me.paConfig.Controls.Add(Me.btAjustar)
        Me.paConfig.Controls.Add(Me.ckResize)
        Me.paConfig.Controls.Add(Me.nudAnnoActual)
        Me.paConfig.Controls.Add(Me.nudMesActual)
        Me.paConfig.Controls.Add(Me.Label3)
        Me.paConfig.Controls.Add(Me.Label2)
        Me.paConfig.Controls.Add(Me.nudMeses)
        Me.paConfig.Controls.Add(Me.Label1)
        Me.paConfig.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.paConfig, "paConfig")
        Me.paConfig.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paConfig.Name = "paConfig"
        'lblInfo
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Name = "lblInfo"
        'nudAnnoActual
        Me.nudAnnoActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudAnnoActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudAnnoActual.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudAnnoActual, "nudAnnoActual")
        Me.nudAnnoActual.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudAnnoActual.Minimum = New Decimal(New Integer() {1984, 0, 0, 0})
        Me.nudAnnoActual.Name = "nudAnnoActual"
        Me.nudAnnoActual.Value = New Decimal(New Integer() {1984, 0, 0, 0})
        'nudMesActual
        Me.nudMesActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudMesActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMesActual.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMesActual, "nudMesActual")
        Me.nudMesActual.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMesActual.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMesActual.Name = "nudMesActual"
        Me.nudMesActual.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        'Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        'nudMeses
        Me.nudMeses.BorderColor = System.Drawing.Color.LightGray
        Me.nudMeses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMeses.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMeses, "nudMeses")
        Me.nudMeses.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMeses.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMeses.Name = "nudMeses"
        Me.nudMeses.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'paTabla
        Me.paTabla.BackColor = System.Drawing.Color.White
        Me.paTabla.BackColor2 = System.Drawing.SystemColors.Control
        Me.paTabla.BorderColor = System.Drawing.Color.Black
        Me.paTabla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paTabla.Controls.Add(Me.paColors)
        Me.paTabla.Controls.Add(Me.lvTabla)
        Me.paTabla.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.paTabla, "paTabla")
        Me.paTabla.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paTabla.Name = "paTabla"
        'lvTabla
        Me.lvTabla.AlterRowColor = System.Drawing.Color.Silver
        Me.lvTabla.AlterRowColors = False
        Me.lvTabla.BorderColor = System.Drawing.Color.Empty
        Me.lvTabla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTabla.ColorSelected = True
        Me.lvTabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IDE, Me.NombreE})
        resources.ApplyResources(Me.lvTabla, "lvTabla")
        Me.lvTabla.FullRowSelect = True
        Me.lvTabla.GridLines = True
        Me.lvTabla.HighlightColor = System.Drawing.Color.Empty
        Me.lvTabla.Name = "lvTabla"
        Me.lvTabla.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvTabla.SortInColumnClick = True
        Me.lvTabla.UseCompatibleStateImageBehavior = False
        Me.lvTabla.View = System.Windows.Forms.View.Details
        'IDE
        resources.ApplyResources(Me.IDE, "IDE")
        'NombreE
        resources.ApplyResources(Me.NombreE, "NombreE")
        'frmTabla
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.paTabla)
        Me.Controls.Add(Me.paConfig)
        Me.Controls.Add(Me.paTop)
        Me.Name = "frmTabla"
        Me.paColors.ResumeLayout(False)
        Me.paTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.paButtons.ResumeLayout(False)
        Me.paConfig.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paTabla.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
