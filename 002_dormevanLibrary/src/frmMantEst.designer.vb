<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantEst
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantEst))
        Me.paNormal = New melteLix.dormevanPanel
        Me.btSimple = New System.Windows.Forms.Button
        Me.ckUltimos = New melteLix.dormevanCheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboCategorias = New melteLix.dormevanComboBox
        Me.paDetalle = New melteLix.dormevanPanel
        Me.cboSala = New melteLix.dormevanMCComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkTipo = New System.Windows.Forms.LinkLabel
        Me.txtTipDisc = New melteLix.dormevanTextBox
        Me.btNoModificarD = New System.Windows.Forms.Button
        Me.btSiModificarD = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btBorrarD = New System.Windows.Forms.Button
        Me.btAgregarD = New System.Windows.Forms.Button
        Me.btModificarD = New System.Windows.Forms.Button
        Me.lvDetalle = New melteLix.dormevanListView
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.Sala = New System.Windows.Forms.ColumnHeader
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.Apellidos = New System.Windows.Forms.ColumnHeader
        Me.Categoria = New System.Windows.Forms.ColumnHeader
        Me.Sexo = New System.Windows.Forms.ColumnHeader
        Me.Grupo = New System.Windows.Forms.ColumnHeader
        Me.Telefono = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.Detalle = New System.Windows.Forms.ColumnHeader
        Me.Ultimo = New System.Windows.Forms.ColumnHeader
        Me.UltDis = New System.Windows.Forms.ColumnHeader
        Me.Orac = New System.Windows.Forms.ColumnHeader
        Me.AO = New System.Windows.Forms.ColumnHeader
        Me.paValues = New melteLix.dormevanPanel
        Me.ckOracion = New melteLix.dormevanCheckBox
        Me.txtDetalle = New melteLix.dormevanTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lnkSexo = New System.Windows.Forms.LinkLabel
        Me.txtSexo = New melteLix.dormevanTextBox
        Me.dtFecha = New melteLix.dormevanDateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTelefono = New melteLix.dormevanTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkGrupo = New System.Windows.Forms.LinkLabel
        Me.txtGrupo = New melteLix.dormevanTextBox
        Me.txtApellidos = New melteLix.dormevanTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lnkCategoria = New System.Windows.Forms.LinkLabel
        Me.txtCategoria = New melteLix.dormevanTextBox
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.txtNombre = New melteLix.dormevanTextBox
        Me.txtID = New melteLix.dormevanTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.ckIngreso = New melteLix.dormevanCheckBox
        Me.ckEdit = New melteLix.dormevanCheckBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.btSeguimiento = New System.Windows.Forms.Button
        Me.btPrintList = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btAgregar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btAsigCancel = New System.Windows.Forms.Button
        Me.btAsignOK = New System.Windows.Forms.Button
        Me.paAsignaciones = New melteLix.dormevanPanel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblEstudiante = New System.Windows.Forms.Label
        Me.lvAsignaciones = New melteLix.dormevanListViewWithControls
        Me.paNormal.SuspendLayout()
        Me.paDetalle.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.paValues.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.paAsignaciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.btSimple)
        Me.paNormal.Controls.Add(Me.ckUltimos)
        Me.paNormal.Controls.Add(Me.Label8)
        Me.paNormal.Controls.Add(Me.cboCategorias)
        Me.paNormal.Controls.Add(Me.paDetalle)
        Me.paNormal.Controls.Add(Me.GroupBox1)
        Me.paNormal.Controls.Add(Me.lvDetalle)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.Normal
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paNormal.Name = "paNormal"
        '
        'btSimple
        '
        resources.ApplyResources(Me.btSimple, "btSimple")
        Me.btSimple.Name = "btSimple"
        Me.ToolTip.SetToolTip(Me.btSimple, resources.GetString("btSimple.ToolTip"))
        '
        'ckUltimos
        '
        resources.ApplyResources(Me.ckUltimos, "ckUltimos")
        Me.ckUltimos.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckUltimos.Name = "ckUltimos"
        Me.ToolTip.SetToolTip(Me.ckUltimos, resources.GetString("ckUltimos.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cboCategorias
        '
        Me.cboCategorias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCategorias, "cboCategorias")
        Me.cboCategorias.Name = "cboCategorias"
        '
        'paDetalle
        '
        Me.paDetalle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paDetalle.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paDetalle.BorderColor = System.Drawing.Color.Black
        Me.paDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paDetalle.Controls.Add(Me.cboSala)
        Me.paDetalle.Controls.Add(Me.Label7)
        Me.paDetalle.Controls.Add(Me.lnkTipo)
        Me.paDetalle.Controls.Add(Me.txtTipDisc)
        Me.paDetalle.Controls.Add(Me.btNoModificarD)
        Me.paDetalle.Controls.Add(Me.btSiModificarD)
        Me.paDetalle.Curvature = 10
        Me.paDetalle.CurveMode = melteLix.CornerCurveMode.Normal
        Me.paDetalle.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paDetalle, "paDetalle")
        Me.paDetalle.Name = "paDetalle"
        '
        'cboSala
        '
        Me.cboSala.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.Flat3D
        Me.cboSala.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSala.ColumnNum = 1
        Me.cboSala.ColumnWidth = "121"
        Me.cboSala.DisplayMember = "Text"
        Me.cboSala.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSala.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboSala.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboSala.DropDownForeColor = System.Drawing.Color.Black
        Me.cboSala.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.DropDownList2
        Me.cboSala.DropDownWidth = 141
        Me.cboSala.GridLineColor = System.Drawing.Color.LightGray
        Me.cboSala.GridLineHorizontal = False
        Me.cboSala.GridLineVertical = False
        Me.cboSala.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboSala.HighlightBorderOnMouseEvents = True
        Me.cboSala.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.MultiColumn
        resources.ApplyResources(Me.cboSala, "cboSala")
        Me.cboSala.ManagingFastMouseMoving = True
        Me.cboSala.ManagingFastMouseMovingInterval = 30
        Me.cboSala.Name = "cboSala"
        Me.cboSala.NormalBorderColor = System.Drawing.Color.Gainsboro
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lnkTipo
        '
        Me.lnkTipo.LinkColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.lnkTipo, "lnkTipo")
        Me.lnkTipo.Name = "lnkTipo"
        Me.lnkTipo.TabStop = True
        Me.lnkTipo.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtTipDisc
        '
        Me.txtTipDisc.BackColor = System.Drawing.Color.White
        Me.txtTipDisc.BorderColor = System.Drawing.Color.LightGray
        Me.txtTipDisc.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTipDisc, "txtTipDisc")
        Me.txtTipDisc.Name = "txtTipDisc"
        Me.txtTipDisc.ReadOnly = True
        '
        'btNoModificarD
        '
        Me.btNoModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btNoModificarD, "btNoModificarD")
        Me.btNoModificarD.Name = "btNoModificarD"
        Me.ToolTip.SetToolTip(Me.btNoModificarD, resources.GetString("btNoModificarD.ToolTip"))
        '
        'btSiModificarD
        '
        Me.btSiModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSiModificarD, "btSiModificarD")
        Me.btSiModificarD.Name = "btSiModificarD"
        Me.ToolTip.SetToolTip(Me.btSiModificarD, resources.GetString("btSiModificarD.ToolTip"))
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.btBorrarD)
        Me.GroupBox1.Controls.Add(Me.btAgregarD)
        Me.GroupBox1.Controls.Add(Me.btModificarD)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btBorrarD
        '
        Me.btBorrarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrarD, "btBorrarD")
        Me.btBorrarD.Name = "btBorrarD"
        Me.ToolTip.SetToolTip(Me.btBorrarD, resources.GetString("btBorrarD.ToolTip"))
        '
        'btAgregarD
        '
        Me.btAgregarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregarD, "btAgregarD")
        Me.btAgregarD.Name = "btAgregarD"
        Me.ToolTip.SetToolTip(Me.btAgregarD, resources.GetString("btAgregarD.ToolTip"))
        '
        'btModificarD
        '
        Me.btModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btModificarD, "btModificarD")
        Me.btModificarD.Name = "btModificarD"
        Me.ToolTip.SetToolTip(Me.btModificarD, resources.GetString("btModificarD.ToolTip"))
        '
        'lvDetalle
        '
        Me.lvDetalle.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDetalle.AlterRowColors = False
        resources.ApplyResources(Me.lvDetalle, "lvDetalle")
        Me.lvDetalle.BorderColor = System.Drawing.Color.Silver
        Me.lvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDetalle.ColorSelected = True
        Me.lvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Discurso, Me.Sala})
        Me.lvDetalle.FullRowSelect = True
        Me.lvDetalle.GridLines = True
        Me.lvDetalle.Name = "lvDetalle"
        Me.lvDetalle.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDetalle.SortInColumnClick = True
        Me.lvDetalle.UseCompatibleStateImageBehavior = False
        Me.lvDetalle.View = System.Windows.Forms.View.Details
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
        '
        'Sala
        '
        resources.ApplyResources(Me.Sala, "Sala")
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Nombre, Me.Apellidos, Me.Categoria, Me.Sexo, Me.Grupo, Me.Telefono, Me.Fecha, Me.Detalle, Me.Ultimo, Me.UltDis, Me.Orac, Me.AO})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.ShowGroups = False
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        '
        'Nombre
        '
        resources.ApplyResources(Me.Nombre, "Nombre")
        '
        'Apellidos
        '
        resources.ApplyResources(Me.Apellidos, "Apellidos")
        '
        'Categoria
        '
        resources.ApplyResources(Me.Categoria, "Categoria")
        '
        'Sexo
        '
        resources.ApplyResources(Me.Sexo, "Sexo")
        '
        'Grupo
        '
        resources.ApplyResources(Me.Grupo, "Grupo")
        '
        'Telefono
        '
        resources.ApplyResources(Me.Telefono, "Telefono")
        '
        'Fecha
        '
        resources.ApplyResources(Me.Fecha, "Fecha")
        '
        'Detalle
        '
        resources.ApplyResources(Me.Detalle, "Detalle")
        '
        'Ultimo
        '
        resources.ApplyResources(Me.Ultimo, "Ultimo")
        '
        'UltDis
        '
        resources.ApplyResources(Me.UltDis, "UltDis")
        '
        'Orac
        '
        resources.ApplyResources(Me.Orac, "Orac")
        '
        'AO
        '
        resources.ApplyResources(Me.AO, "AO")
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paValues.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.ckOracion)
        Me.paValues.Controls.Add(Me.txtDetalle)
        Me.paValues.Controls.Add(Me.Label6)
        Me.paValues.Controls.Add(Me.lnkSexo)
        Me.paValues.Controls.Add(Me.txtSexo)
        Me.paValues.Controls.Add(Me.dtFecha)
        Me.paValues.Controls.Add(Me.Label5)
        Me.paValues.Controls.Add(Me.txtTelefono)
        Me.paValues.Controls.Add(Me.Label4)
        Me.paValues.Controls.Add(Me.lnkGrupo)
        Me.paValues.Controls.Add(Me.txtGrupo)
        Me.paValues.Controls.Add(Me.txtApellidos)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.lnkCategoria)
        Me.paValues.Controls.Add(Me.txtCategoria)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtNombre)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.Normal
        Me.paValues.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'ckOracion
        '
        resources.ApplyResources(Me.ckOracion, "ckOracion")
        Me.ckOracion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckOracion.Name = "ckOracion"
        '
        'txtDetalle
        '
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.Name = "txtDetalle"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lnkSexo
        '
        Me.lnkSexo.ForeColor = System.Drawing.Color.Orange
        Me.lnkSexo.LinkColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lnkSexo, "lnkSexo")
        Me.lnkSexo.Name = "lnkSexo"
        Me.lnkSexo.TabStop = True
        Me.lnkSexo.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtSexo
        '
        Me.txtSexo.BackColor = System.Drawing.Color.White
        Me.txtSexo.BorderColor = System.Drawing.Color.LightGray
        Me.txtSexo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtSexo, "txtSexo")
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.ReadOnly = True
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtFecha, "dtFecha")
        Me.dtFecha.Name = "dtFecha"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtTelefono
        '
        Me.txtTelefono.BorderColor = System.Drawing.Color.LightGray
        Me.txtTelefono.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTelefono, "txtTelefono")
        Me.txtTelefono.Name = "txtTelefono"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lnkGrupo
        '
        Me.lnkGrupo.ForeColor = System.Drawing.Color.Orange
        Me.lnkGrupo.LinkColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lnkGrupo, "lnkGrupo")
        Me.lnkGrupo.Name = "lnkGrupo"
        Me.lnkGrupo.TabStop = True
        Me.lnkGrupo.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtGrupo
        '
        Me.txtGrupo.BackColor = System.Drawing.Color.White
        Me.txtGrupo.BorderColor = System.Drawing.Color.LightGray
        Me.txtGrupo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtGrupo, "txtGrupo")
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.ReadOnly = True
        '
        'txtApellidos
        '
        Me.txtApellidos.BorderColor = System.Drawing.Color.LightGray
        Me.txtApellidos.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtApellidos, "txtApellidos")
        Me.txtApellidos.Name = "txtApellidos"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lnkCategoria
        '
        Me.lnkCategoria.ForeColor = System.Drawing.Color.Orange
        Me.lnkCategoria.LinkColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lnkCategoria, "lnkCategoria")
        Me.lnkCategoria.Name = "lnkCategoria"
        Me.lnkCategoria.TabStop = True
        Me.ToolTip.SetToolTip(Me.lnkCategoria, resources.GetString("lnkCategoria.ToolTip"))
        Me.lnkCategoria.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtCategoria
        '
        Me.txtCategoria.BackColor = System.Drawing.Color.White
        Me.txtCategoria.BorderColor = System.Drawing.Color.LightGray
        Me.txtCategoria.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtCategoria, "txtCategoria")
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.ReadOnly = True
        '
        'btNoModificar
        '
        Me.btNoModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btNoModificar, "btNoModificar")
        Me.btNoModificar.Name = "btNoModificar"
        Me.ToolTip.SetToolTip(Me.btNoModificar, resources.GetString("btNoModificar.ToolTip"))
        '
        'btSiModificar
        '
        Me.btSiModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSiModificar, "btSiModificar")
        Me.btSiModificar.Name = "btSiModificar"
        Me.ToolTip.SetToolTip(Me.btSiModificar, resources.GetString("btSiModificar.ToolTip"))
        '
        'txtNombre
        '
        Me.txtNombre.BorderColor = System.Drawing.Color.LightGray
        Me.txtNombre.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtNombre, "txtNombre")
        Me.txtNombre.Name = "txtNombre"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.ckIngreso)
        Me.gbNormal.Controls.Add(Me.ckEdit)
        Me.gbNormal.Controls.Add(Me.lblTotal)
        Me.gbNormal.Controls.Add(Me.btSeguimiento)
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'ckIngreso
        '
        resources.ApplyResources(Me.ckIngreso, "ckIngreso")
        Me.ckIngreso.Checked = True
        Me.ckIngreso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckIngreso.ForeColor = System.Drawing.Color.Orange
        Me.ckIngreso.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckIngreso.Name = "ckIngreso"
        Me.ToolTip.SetToolTip(Me.ckIngreso, resources.GetString("ckIngreso.ToolTip"))
        Me.ckIngreso.UseVisualStyleBackColor = True
        '
        'ckEdit
        '
        resources.ApplyResources(Me.ckEdit, "ckEdit")
        Me.ckEdit.Checked = True
        Me.ckEdit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckEdit.ForeColor = System.Drawing.Color.Orange
        Me.ckEdit.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckEdit.Name = "ckEdit"
        Me.ToolTip.SetToolTip(Me.ckEdit, resources.GetString("ckEdit.ToolTip"))
        Me.ckEdit.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.Name = "lblTotal"
        '
        'btSeguimiento
        '
        Me.btSeguimiento.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btSeguimiento.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSeguimiento, "btSeguimiento")
        Me.btSeguimiento.Name = "btSeguimiento"
        Me.ToolTip.SetToolTip(Me.btSeguimiento, resources.GetString("btSeguimiento.ToolTip"))
        '
        'btPrintList
        '
        Me.btPrintList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btPrintList.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btPrintList, "btPrintList")
        Me.btPrintList.Name = "btPrintList"
        Me.ToolTip.SetToolTip(Me.btPrintList, resources.GetString("btPrintList.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btBorrar
        '
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        '
        'btAgregar
        '
        Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        '
        'btModificar
        '
        Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        '
        'btGuardar
        '
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'btAsigCancel
        '
        Me.btAsigCancel.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAsigCancel, "btAsigCancel")
        Me.btAsigCancel.Name = "btAsigCancel"
        Me.ToolTip.SetToolTip(Me.btAsigCancel, resources.GetString("btAsigCancel.ToolTip"))
        '
        'btAsignOK
        '
        Me.btAsignOK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAsignOK, "btAsignOK")
        Me.btAsignOK.Name = "btAsignOK"
        Me.ToolTip.SetToolTip(Me.btAsignOK, resources.GetString("btAsignOK.ToolTip"))
        '
        'paAsignaciones
        '
        Me.paAsignaciones.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paAsignaciones.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paAsignaciones.BorderColor = System.Drawing.Color.Black
        Me.paAsignaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paAsignaciones.Controls.Add(Me.Label9)
        Me.paAsignaciones.Controls.Add(Me.lblEstudiante)
        Me.paAsignaciones.Controls.Add(Me.lvAsignaciones)
        Me.paAsignaciones.Controls.Add(Me.btAsigCancel)
        Me.paAsignaciones.Controls.Add(Me.btAsignOK)
        Me.paAsignaciones.Curvature = 10
        Me.paAsignaciones.CurveMode = melteLix.CornerCurveMode.Normal
        Me.paAsignaciones.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paAsignaciones, "paAsignaciones")
        Me.paAsignaciones.Name = "paAsignaciones"
        Me.ToolTip.SetToolTip(Me.paAsignaciones, resources.GetString("paAsignaciones.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblEstudiante
        '
        resources.ApplyResources(Me.lblEstudiante, "lblEstudiante")
        Me.lblEstudiante.ForeColor = System.Drawing.Color.Navy
        Me.lblEstudiante.Name = "lblEstudiante"
        '
        'lvAsignaciones
        '
        Me.lvAsignaciones.AllowColumnReorder = True
        Me.lvAsignaciones.AlterRowColor = System.Drawing.Color.Silver
        Me.lvAsignaciones.AlterRowColors = False
        Me.lvAsignaciones.BorderColor = System.Drawing.Color.Silver
        Me.lvAsignaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvAsignaciones.ColorSelected = True
        Me.lvAsignaciones.DoubleClickActivation = False
        Me.lvAsignaciones.FullRowSelect = True
        resources.ApplyResources(Me.lvAsignaciones, "lvAsignaciones")
        Me.lvAsignaciones.Name = "lvAsignaciones"
        Me.lvAsignaciones.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvAsignaciones.SortInColumnClick = True
        Me.lvAsignaciones.UseCompatibleStateImageBehavior = False
        Me.lvAsignaciones.View = System.Windows.Forms.View.Details
        '
        'frmMantEst
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.paAsignaciones)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmMantEst"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.paDetalle.ResumeLayout(False)
        Me.paDetalle.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        Me.gbNormal.ResumeLayout(False)
        Me.gbNormal.PerformLayout()
        Me.paAsignaciones.ResumeLayout(False)
        Me.paAsignaciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtNombre As melteLix.dormevanTextBox
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCategoria As melteLix.dormevanTextBox
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents lnkCategoria As System.Windows.Forms.LinkLabel
    Friend WithEvents Apellidos As System.Windows.Forms.ColumnHeader
    Friend WithEvents Categoria As System.Windows.Forms.ColumnHeader
    Friend WithEvents Grupo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Telefono As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtApellidos As melteLix.dormevanTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkGrupo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtGrupo As melteLix.dormevanTextBox
    Friend WithEvents txtTelefono As melteLix.dormevanTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents lnkSexo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSexo As melteLix.dormevanTextBox
    Friend WithEvents Sexo As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPrintList As System.Windows.Forms.Button
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents paDetalle As melteLix.dormevanPanel
    Friend WithEvents lnkTipo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTipDisc As melteLix.dormevanTextBox
    Friend WithEvents btNoModificarD As System.Windows.Forms.Button
    Friend WithEvents btSiModificarD As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrarD As System.Windows.Forms.Button
    Friend WithEvents btAgregarD As System.Windows.Forms.Button
    Friend WithEvents btModificarD As System.Windows.Forms.Button
    Friend WithEvents lvDetalle As melteLix.dormevanListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboCategorias As melteLix.dormevanComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSala As melteLix.dormevanMCComboBox
    Friend WithEvents Ultimo As System.Windows.Forms.ColumnHeader
    Friend WithEvents UltDis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckUltimos As melteLix.dormevanCheckBox
    Friend WithEvents btSimple As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btSeguimiento As System.Windows.Forms.Button
    Friend WithEvents ckOracion As melteLix.dormevanCheckBox
    Friend WithEvents paAsignaciones As melteLix.dormevanPanel
    Friend WithEvents lvAsignaciones As melteLix.dormevanListViewWithControls
    Friend WithEvents btAsigCancel As System.Windows.Forms.Button
    Friend WithEvents btAsignOK As System.Windows.Forms.Button
    Friend WithEvents lblEstudiante As System.Windows.Forms.Label
    Friend WithEvents ckEdit As melteLix.dormevanCheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ckIngreso As melteLix.dormevanCheckBox
    Friend WithEvents AO As System.Windows.Forms.ColumnHeader
    Friend WithEvents Orac As System.Windows.Forms.ColumnHeader
End Class
