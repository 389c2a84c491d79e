Partial Class frmSeguimiento
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)

        If fParent Is Nothing = False Then
            On Error Resume Next
            fParent.select()
        End If
	End Sub

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
	'Puede modificarse utilizando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
	Friend WithEvents btCerrar As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents Discursos As System.Windows.Forms.TabPage
	Friend WithEvents Aspectos As System.Windows.Forms.TabPage
	Friend WithEvents Marcos As System.Windows.Forms.TabPage
	Friend WithEvents Ayudante As System.Windows.Forms.TabPage
    Friend WithEvents lvDiscursos As melteLix.dormevanListView
	Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
	Friend WithEvents Aspecto As System.Windows.Forms.ColumnHeader
	Friend WithEvents Marco As System.Windows.Forms.ColumnHeader
	Friend WithEvents EstadoA As System.Windows.Forms.ColumnHeader
	Friend WithEvents Asignacion As System.Windows.Forms.ColumnHeader
	Friend WithEvents Ejercicios As System.Windows.Forms.ColumnHeader
	Friend WithEvents Conclusion As System.Windows.Forms.ColumnHeader
	Friend WithEvents Mensaje As System.Windows.Forms.ColumnHeader
	Friend WithEvents Comentario As System.Windows.Forms.ColumnHeader
	Friend WithEvents Ayudantes As System.Windows.Forms.ColumnHeader
	Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
	Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
	Friend WithEvents Titulo As System.Windows.Forms.ColumnHeader
	Friend WithEvents Fuente As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvAyudante As melteLix.dormevanListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Asignada As System.Windows.Forms.ColumnHeader
	Friend WithEvents Tiempo As System.Windows.Forms.ColumnHeader
	Friend WithEvents Tiempo1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvAspectos As melteLix.dormevanListView
	Friend WithEvents ID As System.Windows.Forms.ColumnHeader
	Friend WithEvents AAspecto As System.Windows.Forms.ColumnHeader
	Friend WithEvents Asignado As System.Windows.Forms.ColumnHeader
	Friend WithEvents AEjercicios As System.Windows.Forms.ColumnHeader
	Friend WithEvents AConclusion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSugerencias As melteLix.dormevanListView
	Friend WithEvents SFecha As System.Windows.Forms.ColumnHeader
	Friend WithEvents SAspecto As System.Windows.Forms.ColumnHeader
	Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
	Friend WithEvents Fec_Aplicada As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvMarcos As melteLix.dormevanListView
	Friend WithEvents IdM As System.Windows.Forms.ColumnHeader
	Friend WithEvents MarcoM As System.Windows.Forms.ColumnHeader
	Friend WithEvents FechaM As System.Windows.Forms.ColumnHeader
	Friend WithEvents btCancelar As System.Windows.Forms.Button
	Friend WithEvents btBorrar As System.Windows.Forms.Button
	Friend WithEvents btAgregar As System.Windows.Forms.Button
	Friend WithEvents btModificar As System.Windows.Forms.Button
	Friend WithEvents btGuardar As System.Windows.Forms.Button
	Friend WithEvents paValues As melteLix.dormevanPanel
	Friend WithEvents txtDetalle As melteLix.dormevanTextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents dtpFecha As melteLix.dormevanDateTimePicker
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents lnkAspecto As System.Windows.Forms.LinkLabel
	Friend WithEvents txtAspecto As melteLix.dormevanTextBox
	Friend WithEvents dtpFechaApli As melteLix.dormevanDateTimePicker
	Friend WithEvents gbNormal2 As System.Windows.Forms.GroupBox
	Friend WithEvents ckApli As melteLix.dormevanCheckBox
	Friend WithEvents btPrint As System.Windows.Forms.Button
	Friend WithEvents btAspectos As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents btHistorico As System.Windows.Forms.Button
	Friend WithEvents paNormal As melteLix.dormevanPanel
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtTelefono As melteLix.dormevanTextBox
	Friend WithEvents txtGrupo As melteLix.dormevanTextBox
	Friend WithEvents txtCategoria As melteLix.dormevanTextBox
	Friend WithEvents txtEstudiante As melteLix.dormevanTextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents lnkEstudiante As System.Windows.Forms.LinkLabel
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents txtObservaciones As melteLix.dormevanTextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents txtMeses As melteLix.dormevanTextBox
	Friend WithEvents txtAOs As melteLix.dormevanTextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents txtAONoCumplidos As melteLix.dormevanTextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents txtPartes As melteLix.dormevanTextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents txtPartesNoCumplidas As melteLix.dormevanTextBox
    Friend WithEvents lvDetalle As melteLix.dormevanListView
	Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
	Friend WithEvents txtAyudante As melteLix.dormevanTextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents txtFecha As melteLix.dormevanTextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents btRefresh As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents txtPromGeneral As melteLix.dormevanTextBox
	Friend WithEvents lblMeses As System.Windows.Forms.Label
	Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
	Friend WithEvents Demostracion As System.Windows.Forms.ColumnHeader
	Friend WithEvents AODiscurso As System.Windows.Forms.ColumnHeader
	Friend WithEvents btLeft As System.Windows.Forms.Button
	Friend WithEvents btRight As System.Windows.Forms.Button
	Friend WithEvents txtId As melteLix.dormevanTextBox
    Friend WithEvents txtAOsCumplidos As melteLix.dormevanTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents txtAOsOK As melteLix.dormevanTextBox
	Friend WithEvents txtAOsNoC As melteLix.dormevanTextBox
    Friend WithEvents txtUltimaAsignacion As melteLix.dormevanTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Datos As System.Windows.Forms.TabPage
	Friend WithEvents Comentarios As System.Windows.Forms.TabPage
	Friend WithEvents btPrint2 As System.Windows.Forms.Button
	Friend WithEvents btNoModificar As System.Windows.Forms.Button
	Friend WithEvents btSiModificar As System.Windows.Forms.Button
	'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
	'Puede modificarse utilizando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeguimiento))
		Me.gbNormal = New System.Windows.Forms.GroupBox()
		Me.btPrint2 = New System.Windows.Forms.Button()
		Me.btHistorico = New System.Windows.Forms.Button()
		Me.btAspectos = New System.Windows.Forms.Button()
		Me.btPrint = New System.Windows.Forms.Button()
		Me.btCerrar = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.Datos = New System.Windows.Forms.TabPage()
		Me.paNormal = New melteLix.dormevanPanel()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.txtPromGeneral = New melteLix.dormevanTextBox()
		Me.txtUltimaAsignacion = New melteLix.dormevanTextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.txtAOsNoC = New melteLix.dormevanTextBox()
		Me.txtAOsOK = New melteLix.dormevanTextBox()
		Me.txtAOsCumplidos = New melteLix.dormevanTextBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.lblMeses = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.txtAOs = New melteLix.dormevanTextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtPartesNoCumplidas = New melteLix.dormevanTextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.txtPartes = New melteLix.dormevanTextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.txtAyudante = New melteLix.dormevanTextBox()
		Me.txtAONoCumplidos = New melteLix.dormevanTextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.txtId = New melteLix.dormevanTextBox()
		Me.btRight = New System.Windows.Forms.Button()
		Me.btLeft = New System.Windows.Forms.Button()
		Me.btRefresh = New System.Windows.Forms.Button()
		Me.txtFecha = New melteLix.dormevanTextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.lvDetalle = New melteLix.dormevanListView()
		Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
		Me.txtMeses = New melteLix.dormevanTextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtObservaciones = New melteLix.dormevanTextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtTelefono = New melteLix.dormevanTextBox()
		Me.txtGrupo = New melteLix.dormevanTextBox()
		Me.txtCategoria = New melteLix.dormevanTextBox()
		Me.txtEstudiante = New melteLix.dormevanTextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lnkEstudiante = New System.Windows.Forms.LinkLabel()
		Me.Aspectos = New System.Windows.Forms.TabPage()
		Me.lvAspectos = New melteLix.dormevanListView()
		Me.ID = New System.Windows.Forms.ColumnHeader()
		Me.Lectura = New System.Windows.Forms.ColumnHeader()
		Me.Demostracion = New System.Windows.Forms.ColumnHeader()
		Me.AODiscurso = New System.Windows.Forms.ColumnHeader()
		Me.AAspecto = New System.Windows.Forms.ColumnHeader()
		Me.Asignado = New System.Windows.Forms.ColumnHeader()
		Me.AEjercicios = New System.Windows.Forms.ColumnHeader()
		Me.AConclusion = New System.Windows.Forms.ColumnHeader()
		Me.Comentarios = New System.Windows.Forms.TabPage()
		Me.paValues = New melteLix.dormevanPanel()
		Me.btNoModificar = New System.Windows.Forms.Button()
		Me.btSiModificar = New System.Windows.Forms.Button()
		Me.ckApli = New melteLix.dormevanCheckBox()
		Me.txtAspecto = New melteLix.dormevanTextBox()
		Me.lnkAspecto = New System.Windows.Forms.LinkLabel()
		Me.dtpFechaApli = New melteLix.dormevanDateTimePicker()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.dtpFecha = New melteLix.dormevanDateTimePicker()
		Me.txtDetalle = New melteLix.dormevanTextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.gbNormal2 = New System.Windows.Forms.GroupBox()
		Me.btCancelar = New System.Windows.Forms.Button()
		Me.btBorrar = New System.Windows.Forms.Button()
		Me.btAgregar = New System.Windows.Forms.Button()
		Me.btModificar = New System.Windows.Forms.Button()
		Me.btGuardar = New System.Windows.Forms.Button()
		Me.lvSugerencias = New melteLix.dormevanListView()
		Me.SFecha = New System.Windows.Forms.ColumnHeader()
		Me.Detalle = New System.Windows.Forms.ColumnHeader()
		Me.SAspecto = New System.Windows.Forms.ColumnHeader()
		Me.Fec_Aplicada = New System.Windows.Forms.ColumnHeader()
		Me.Discursos = New System.Windows.Forms.TabPage()
		Me.lvDiscursos = New melteLix.dormevanListView()
		Me.Fecha = New System.Windows.Forms.ColumnHeader()
		Me.Discurso = New System.Windows.Forms.ColumnHeader()
		Me.Sala = New System.Windows.Forms.ColumnHeader()
		Me.Titulo = New System.Windows.Forms.ColumnHeader()
		Me.Fuente = New System.Windows.Forms.ColumnHeader()
		Me.EstadoA = New System.Windows.Forms.ColumnHeader()
		Me.Aspecto = New System.Windows.Forms.ColumnHeader()
		Me.Marco = New System.Windows.Forms.ColumnHeader()
		Me.Ayudantes = New System.Windows.Forms.ColumnHeader()
		Me.Tiempo = New System.Windows.Forms.ColumnHeader()
		Me.Asignacion = New System.Windows.Forms.ColumnHeader()
		Me.Ejercicios = New System.Windows.Forms.ColumnHeader()
		Me.Conclusion = New System.Windows.Forms.ColumnHeader()
		Me.Mensaje = New System.Windows.Forms.ColumnHeader()
		Me.Comentario = New System.Windows.Forms.ColumnHeader()
		Me.Marcos = New System.Windows.Forms.TabPage()
		Me.lvMarcos = New melteLix.dormevanListView()
		Me.IdM = New System.Windows.Forms.ColumnHeader()
		Me.MarcoM = New System.Windows.Forms.ColumnHeader()
		Me.FechaM = New System.Windows.Forms.ColumnHeader()
		Me.Ayudante = New System.Windows.Forms.TabPage()
		Me.lvAyudante = New melteLix.dormevanListView()
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
		Me.Asignada = New System.Windows.Forms.ColumnHeader()
		Me.Tiempo1 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.gbNormal.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.Datos.SuspendLayout()
		Me.paNormal.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.Aspectos.SuspendLayout()
		Me.Comentarios.SuspendLayout()
		Me.paValues.SuspendLayout()
		Me.gbNormal2.SuspendLayout()
		Me.Discursos.SuspendLayout()
		Me.Marcos.SuspendLayout()
		Me.Ayudante.SuspendLayout()
		Me.SuspendLayout()
		'
		'gbNormal
		'
		resources.ApplyResources(Me.gbNormal, "gbNormal")
		Me.gbNormal.Controls.Add(Me.btPrint2)
		Me.gbNormal.Controls.Add(Me.btHistorico)
		Me.gbNormal.Controls.Add(Me.btAspectos)
		Me.gbNormal.Controls.Add(Me.btPrint)
		Me.gbNormal.Controls.Add(Me.btCerrar)
		Me.gbNormal.Name = "gbNormal"
		Me.gbNormal.TabStop = False
		'
		'btPrint2
		'
		Me.btPrint2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btPrint2.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btPrint2, "btPrint2")
		Me.btPrint2.Name = "btPrint2"
		Me.ToolTip1.SetToolTip(Me.btPrint2, resources.GetString("btPrint2.ToolTip"))
		'
		'btHistorico
		'
		Me.btHistorico.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btHistorico.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btHistorico, "btHistorico")
		Me.btHistorico.Name = "btHistorico"
		Me.ToolTip1.SetToolTip(Me.btHistorico, resources.GetString("btHistorico.ToolTip"))
		'
		'btAspectos
		'
		Me.btAspectos.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btAspectos.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btAspectos, "btAspectos")
		Me.btAspectos.Name = "btAspectos"
		Me.ToolTip1.SetToolTip(Me.btAspectos, resources.GetString("btAspectos.ToolTip"))
		'
		'btPrint
		'
		Me.btPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btPrint, "btPrint")
		Me.btPrint.Name = "btPrint"
		Me.ToolTip1.SetToolTip(Me.btPrint, resources.GetString("btPrint.ToolTip"))
		'
		'btCerrar
		'
		resources.ApplyResources(Me.btCerrar, "btCerrar")
		Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		Me.btCerrar.Name = "btCerrar"
		Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
		'
		'TabControl1
		'
		resources.ApplyResources(Me.TabControl1, "TabControl1")
		Me.TabControl1.Controls.Add(Me.Datos)
		Me.TabControl1.Controls.Add(Me.Aspectos)
		Me.TabControl1.Controls.Add(Me.Comentarios)
		Me.TabControl1.Controls.Add(Me.Discursos)
		Me.TabControl1.Controls.Add(Me.Marcos)
		Me.TabControl1.Controls.Add(Me.Ayudante)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		'
		'Datos
		'
		Me.Datos.Controls.Add(Me.paNormal)
		resources.ApplyResources(Me.Datos, "Datos")
		Me.Datos.Name = "Datos"
		'
		'paNormal
		'
		Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
		Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
		Me.paNormal.BorderColor = System.Drawing.Color.Black
		Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.paNormal.Controls.Add(Me.GroupBox1)
		Me.paNormal.Controls.Add(Me.txtId)
		Me.paNormal.Controls.Add(Me.btRight)
		Me.paNormal.Controls.Add(Me.btLeft)
		Me.paNormal.Controls.Add(Me.btRefresh)
		Me.paNormal.Controls.Add(Me.txtFecha)
		Me.paNormal.Controls.Add(Me.Label15)
		Me.paNormal.Controls.Add(Me.lvDetalle)
		Me.paNormal.Controls.Add(Me.txtMeses)
		Me.paNormal.Controls.Add(Me.Label9)
		Me.paNormal.Controls.Add(Me.txtObservaciones)
		Me.paNormal.Controls.Add(Me.Label8)
		Me.paNormal.Controls.Add(Me.Label7)
		Me.paNormal.Controls.Add(Me.txtTelefono)
		Me.paNormal.Controls.Add(Me.txtGrupo)
		Me.paNormal.Controls.Add(Me.txtCategoria)
		Me.paNormal.Controls.Add(Me.txtEstudiante)
		Me.paNormal.Controls.Add(Me.Label2)
		Me.paNormal.Controls.Add(Me.Label1)
		Me.paNormal.Controls.Add(Me.Label4)
		Me.paNormal.Controls.Add(Me.lnkEstudiante)
		Me.paNormal.CurveMode = melteLix.CornerCurveMode.RoundBorder
		resources.ApplyResources(Me.paNormal, "paNormal")
		Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
		Me.paNormal.Name = "paNormal"
		'
		'GroupBox1
		'
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Controls.Add(Me.txtPromGeneral)
		Me.GroupBox1.Controls.Add(Me.txtUltimaAsignacion)
		Me.GroupBox1.Controls.Add(Me.Label18)
		Me.GroupBox1.Controls.Add(Me.txtAOsNoC)
		Me.GroupBox1.Controls.Add(Me.txtAOsOK)
		Me.GroupBox1.Controls.Add(Me.txtAOsCumplidos)
		Me.GroupBox1.Controls.Add(Me.Label16)
		Me.GroupBox1.Controls.Add(Me.lblMeses)
		Me.GroupBox1.Controls.Add(Me.Label17)
		Me.GroupBox1.Controls.Add(Me.Label11)
		Me.GroupBox1.Controls.Add(Me.txtAOs)
		Me.GroupBox1.Controls.Add(Me.Label10)
		Me.GroupBox1.Controls.Add(Me.txtPartesNoCumplidas)
		Me.GroupBox1.Controls.Add(Me.Label13)
		Me.GroupBox1.Controls.Add(Me.txtPartes)
		Me.GroupBox1.Controls.Add(Me.Label12)
		Me.GroupBox1.Controls.Add(Me.txtAyudante)
		Me.GroupBox1.Controls.Add(Me.txtAONoCumplidos)
		Me.GroupBox1.Controls.Add(Me.Label14)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.TabStop = False
		'
		'txtPromGeneral
		'
		Me.txtPromGeneral.BackColor = System.Drawing.Color.White
		Me.txtPromGeneral.BorderColor = System.Drawing.Color.LightGray
		resources.ApplyResources(Me.txtPromGeneral, "txtPromGeneral")
		Me.txtPromGeneral.ForeColor = System.Drawing.Color.DodgerBlue
		Me.txtPromGeneral.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtPromGeneral.Name = "txtPromGeneral"
		Me.txtPromGeneral.ReadOnly = True
		Me.ToolTip1.SetToolTip(Me.txtPromGeneral, resources.GetString("txtPromGeneral.ToolTip"))
		'
		'txtUltimaAsignacion
		'
		Me.txtUltimaAsignacion.BackColor = System.Drawing.Color.White
		Me.txtUltimaAsignacion.BorderColor = System.Drawing.Color.LightGray
		Me.txtUltimaAsignacion.ForeColor = System.Drawing.Color.Black
		Me.txtUltimaAsignacion.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtUltimaAsignacion, "txtUltimaAsignacion")
		Me.txtUltimaAsignacion.Name = "txtUltimaAsignacion"
		Me.txtUltimaAsignacion.ReadOnly = True
		'
		'Label18
		'
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.Name = "Label18"
		'
		'txtAOsNoC
		'
		Me.txtAOsNoC.BackColor = System.Drawing.Color.White
		Me.txtAOsNoC.BorderColor = System.Drawing.Color.LightGray
		Me.txtAOsNoC.ForeColor = System.Drawing.Color.Black
		Me.txtAOsNoC.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAOsNoC, "txtAOsNoC")
		Me.txtAOsNoC.Name = "txtAOsNoC"
		Me.txtAOsNoC.ReadOnly = True
		'
		'txtAOsOK
		'
		Me.txtAOsOK.BackColor = System.Drawing.Color.White
		Me.txtAOsOK.BorderColor = System.Drawing.Color.LightGray
		Me.txtAOsOK.ForeColor = System.Drawing.Color.Black
		Me.txtAOsOK.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAOsOK, "txtAOsOK")
		Me.txtAOsOK.Name = "txtAOsOK"
		Me.txtAOsOK.ReadOnly = True
		'
		'txtAOsCumplidos
		'
		Me.txtAOsCumplidos.BackColor = System.Drawing.Color.White
		Me.txtAOsCumplidos.BorderColor = System.Drawing.Color.LightGray
		Me.txtAOsCumplidos.ForeColor = System.Drawing.Color.Black
		Me.txtAOsCumplidos.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAOsCumplidos, "txtAOsCumplidos")
		Me.txtAOsCumplidos.Name = "txtAOsCumplidos"
		Me.txtAOsCumplidos.ReadOnly = True
		'
		'Label16
		'
		resources.ApplyResources(Me.Label16, "Label16")
		Me.Label16.Name = "Label16"
		'
		'lblMeses
		'
		resources.ApplyResources(Me.lblMeses, "lblMeses")
		Me.lblMeses.Name = "lblMeses"
		'
		'Label17
		'
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.Name = "Label17"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.Name = "Label11"
		'
		'txtAOs
		'
		Me.txtAOs.BackColor = System.Drawing.Color.White
		Me.txtAOs.BorderColor = System.Drawing.Color.LightGray
		Me.txtAOs.ForeColor = System.Drawing.Color.Black
		Me.txtAOs.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAOs, "txtAOs")
		Me.txtAOs.Name = "txtAOs"
		Me.txtAOs.ReadOnly = True
		'
		'Label10
		'
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.Name = "Label10"
		'
		'txtPartesNoCumplidas
		'
		Me.txtPartesNoCumplidas.BackColor = System.Drawing.Color.White
		Me.txtPartesNoCumplidas.BorderColor = System.Drawing.Color.LightGray
		Me.txtPartesNoCumplidas.ForeColor = System.Drawing.Color.Black
		Me.txtPartesNoCumplidas.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtPartesNoCumplidas, "txtPartesNoCumplidas")
		Me.txtPartesNoCumplidas.Name = "txtPartesNoCumplidas"
		Me.txtPartesNoCumplidas.ReadOnly = True
		'
		'Label13
		'
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.Name = "Label13"
		'
		'txtPartes
		'
		Me.txtPartes.BackColor = System.Drawing.Color.White
		Me.txtPartes.BorderColor = System.Drawing.Color.LightGray
		Me.txtPartes.ForeColor = System.Drawing.Color.Black
		Me.txtPartes.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtPartes, "txtPartes")
		Me.txtPartes.Name = "txtPartes"
		Me.txtPartes.ReadOnly = True
		'
		'Label12
		'
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.Name = "Label12"
		'
		'txtAyudante
		'
		Me.txtAyudante.BackColor = System.Drawing.Color.White
		Me.txtAyudante.BorderColor = System.Drawing.Color.LightGray
		Me.txtAyudante.ForeColor = System.Drawing.Color.Black
		Me.txtAyudante.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAyudante, "txtAyudante")
		Me.txtAyudante.Name = "txtAyudante"
		Me.txtAyudante.ReadOnly = True
		'
		'txtAONoCumplidos
		'
		Me.txtAONoCumplidos.BackColor = System.Drawing.Color.White
		Me.txtAONoCumplidos.BorderColor = System.Drawing.Color.LightGray
		Me.txtAONoCumplidos.ForeColor = System.Drawing.Color.Black
		Me.txtAONoCumplidos.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAONoCumplidos, "txtAONoCumplidos")
		Me.txtAONoCumplidos.Name = "txtAONoCumplidos"
		Me.txtAONoCumplidos.ReadOnly = True
		'
		'Label14
		'
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.Name = "Label14"
		'
		'txtId
		'
		Me.txtId.BackColor = System.Drawing.Color.White
		Me.txtId.BorderColor = System.Drawing.Color.LightGray
		Me.txtId.ForeColor = System.Drawing.Color.Black
		Me.txtId.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtId, "txtId")
		Me.txtId.Name = "txtId"
		Me.txtId.ReadOnly = True
		'
		'btRight
		'
		resources.ApplyResources(Me.btRight, "btRight")
		Me.btRight.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		Me.btRight.Name = "btRight"
		Me.ToolTip1.SetToolTip(Me.btRight, resources.GetString("btRight.ToolTip"))
		'
		'btLeft
		'
		resources.ApplyResources(Me.btLeft, "btLeft")
		Me.btLeft.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		Me.btLeft.Name = "btLeft"
		Me.ToolTip1.SetToolTip(Me.btLeft, resources.GetString("btLeft.ToolTip"))
		'
		'btRefresh
		'
		resources.ApplyResources(Me.btRefresh, "btRefresh")
		Me.btRefresh.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		Me.btRefresh.Name = "btRefresh"
		Me.ToolTip1.SetToolTip(Me.btRefresh, resources.GetString("btRefresh.ToolTip"))
		'
		'txtFecha
		'
		resources.ApplyResources(Me.txtFecha, "txtFecha")
		Me.txtFecha.BackColor = System.Drawing.Color.White
		Me.txtFecha.BorderColor = System.Drawing.Color.LightGray
		Me.txtFecha.ForeColor = System.Drawing.Color.Black
		Me.txtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtFecha.Name = "txtFecha"
		Me.txtFecha.ReadOnly = True
		'
		'Label15
		'
		resources.ApplyResources(Me.Label15, "Label15")
		Me.Label15.Name = "Label15"
		'
		'lvDetalle
		'
		Me.lvDetalle.AlterRowColor = System.Drawing.Color.Silver
		Me.lvDetalle.AlterRowColors = False
		resources.ApplyResources(Me.lvDetalle, "lvDetalle")
		Me.lvDetalle.BorderColor = System.Drawing.Color.Silver
		Me.lvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvDetalle.ColorSelected = True
		Me.lvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader15})
		Me.lvDetalle.FullRowSelect = True
		Me.lvDetalle.GridLines = True
		Me.lvDetalle.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvDetalle.HideSelection = False
		Me.lvDetalle.Name = "lvDetalle"
		Me.lvDetalle.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvDetalle.SortInColumnClick = True
		Me.lvDetalle.UseCompatibleStateImageBehavior = False
		Me.lvDetalle.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader9
		'
		resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
		'
		'ColumnHeader15
		'
		resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
		'
		'txtMeses
		'
		resources.ApplyResources(Me.txtMeses, "txtMeses")
		Me.txtMeses.BackColor = System.Drawing.Color.White
		Me.txtMeses.BorderColor = System.Drawing.Color.LightGray
		Me.txtMeses.ForeColor = System.Drawing.Color.Black
		Me.txtMeses.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtMeses.Name = "txtMeses"
		Me.txtMeses.ReadOnly = True
		'
		'Label9
		'
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.Name = "Label9"
		'
		'txtObservaciones
		'
		resources.ApplyResources(Me.txtObservaciones, "txtObservaciones")
		Me.txtObservaciones.BackColor = System.Drawing.Color.White
		Me.txtObservaciones.BorderColor = System.Drawing.Color.LightGray
		Me.txtObservaciones.ForeColor = System.Drawing.Color.Black
		Me.txtObservaciones.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtObservaciones.Name = "txtObservaciones"
		Me.txtObservaciones.ReadOnly = True
		'
		'Label8
		'
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.Name = "Label8"
		'
		'Label7
		'
		resources.ApplyResources(Me.Label7, "Label7")
		Me.Label7.Name = "Label7"
		'
		'txtTelefono
		'
		Me.txtTelefono.BackColor = System.Drawing.Color.White
		Me.txtTelefono.BorderColor = System.Drawing.Color.LightGray
		Me.txtTelefono.ForeColor = System.Drawing.Color.Black
		Me.txtTelefono.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtTelefono, "txtTelefono")
		Me.txtTelefono.Name = "txtTelefono"
		Me.txtTelefono.ReadOnly = True
		'
		'txtGrupo
		'
		resources.ApplyResources(Me.txtGrupo, "txtGrupo")
		Me.txtGrupo.BackColor = System.Drawing.Color.White
		Me.txtGrupo.BorderColor = System.Drawing.Color.LightGray
		Me.txtGrupo.ForeColor = System.Drawing.Color.Black
		Me.txtGrupo.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtGrupo.Name = "txtGrupo"
		Me.txtGrupo.ReadOnly = True
		'
		'txtCategoria
		'
		Me.txtCategoria.BackColor = System.Drawing.Color.White
		Me.txtCategoria.BorderColor = System.Drawing.Color.LightGray
		Me.txtCategoria.ForeColor = System.Drawing.Color.Black
		Me.txtCategoria.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtCategoria, "txtCategoria")
		Me.txtCategoria.Name = "txtCategoria"
		Me.txtCategoria.ReadOnly = True
		'
		'txtEstudiante
		'
		resources.ApplyResources(Me.txtEstudiante, "txtEstudiante")
		Me.txtEstudiante.BackColor = System.Drawing.Color.White
		Me.txtEstudiante.BorderColor = System.Drawing.Color.LightGray
		Me.txtEstudiante.ForeColor = System.Drawing.Color.Black
		Me.txtEstudiante.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.txtEstudiante.Name = "txtEstudiante"
		Me.txtEstudiante.ReadOnly = True
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		'
		'Label1
		'
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'Label4
		'
		resources.ApplyResources(Me.Label4, "Label4")
		Me.Label4.Name = "Label4"
		'
		'lnkEstudiante
		'
		resources.ApplyResources(Me.lnkEstudiante, "lnkEstudiante")
		Me.lnkEstudiante.Name = "lnkEstudiante"
		Me.lnkEstudiante.TabStop = True
		'
		'Aspectos
		'
		Me.Aspectos.Controls.Add(Me.lvAspectos)
		resources.ApplyResources(Me.Aspectos, "Aspectos")
		Me.Aspectos.Name = "Aspectos"
		'
		'lvAspectos
		'
		Me.lvAspectos.AlterRowColor = System.Drawing.Color.Silver
		Me.lvAspectos.AlterRowColors = False
		Me.lvAspectos.BorderColor = System.Drawing.Color.Silver
		Me.lvAspectos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvAspectos.ColorSelected = True
		Me.lvAspectos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Lectura, Me.Demostracion, Me.AODiscurso, Me.AAspecto, Me.Asignado, Me.AEjercicios, Me.AConclusion})
		resources.ApplyResources(Me.lvAspectos, "lvAspectos")
		Me.lvAspectos.FullRowSelect = True
		Me.lvAspectos.GridLines = True
		Me.lvAspectos.Name = "lvAspectos"
		Me.lvAspectos.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvAspectos.SortInColumnClick = True
		Me.lvAspectos.UseCompatibleStateImageBehavior = False
		Me.lvAspectos.View = System.Windows.Forms.View.Details
		'
		'ID
		'
		resources.ApplyResources(Me.ID, "ID")
		'
		'Lectura
		'
		resources.ApplyResources(Me.Lectura, "Lectura")
		'
		'Demostracion
		'
		resources.ApplyResources(Me.Demostracion, "Demostracion")
		'
		'AODiscurso
		'
		resources.ApplyResources(Me.AODiscurso, "AODiscurso")
		'
		'AAspecto
		'
		resources.ApplyResources(Me.AAspecto, "AAspecto")
		'
		'Asignado
		'
		resources.ApplyResources(Me.Asignado, "Asignado")
		'
		'AEjercicios
		'
		resources.ApplyResources(Me.AEjercicios, "AEjercicios")
		'
		'AConclusion
		'
		resources.ApplyResources(Me.AConclusion, "AConclusion")
		'
		'Comentarios
		'
		Me.Comentarios.Controls.Add(Me.paValues)
		Me.Comentarios.Controls.Add(Me.gbNormal2)
		Me.Comentarios.Controls.Add(Me.lvSugerencias)
		resources.ApplyResources(Me.Comentarios, "Comentarios")
		Me.Comentarios.Name = "Comentarios"
		'
		'paValues
		'
		Me.paValues.BackColor = System.Drawing.Color.Gray
		Me.paValues.BackColor2 = System.Drawing.SystemColors.Control
		Me.paValues.BorderColor = System.Drawing.Color.Black
		Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.paValues.Controls.Add(Me.btNoModificar)
		Me.paValues.Controls.Add(Me.btSiModificar)
		Me.paValues.Controls.Add(Me.ckApli)
		Me.paValues.Controls.Add(Me.txtAspecto)
		Me.paValues.Controls.Add(Me.lnkAspecto)
		Me.paValues.Controls.Add(Me.dtpFechaApli)
		Me.paValues.Controls.Add(Me.Label5)
		Me.paValues.Controls.Add(Me.dtpFecha)
		Me.paValues.Controls.Add(Me.txtDetalle)
		Me.paValues.Controls.Add(Me.Label3)
		Me.paValues.Controls.Add(Me.Label6)
		Me.paValues.CurveMode = melteLix.CornerCurveMode.RoundBorder
		Me.paValues.GradientMode = melteLix.LinearGradientMode.Horizontal
		resources.ApplyResources(Me.paValues, "paValues")
		Me.paValues.Name = "paValues"
		'
		'btNoModificar
		'
		Me.btNoModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btNoModificar, "btNoModificar")
		Me.btNoModificar.Name = "btNoModificar"
		'
		'btSiModificar
		'
		Me.btSiModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btSiModificar, "btSiModificar")
		Me.btSiModificar.Name = "btSiModificar"
		'
		'ckApli
		'
		resources.ApplyResources(Me.ckApli, "ckApli")
		Me.ckApli.HighlightColor = System.Drawing.SystemColors.Highlight
		Me.ckApli.Name = "ckApli"
		'
		'txtAspecto
		'
		Me.txtAspecto.BackColor = System.Drawing.Color.White
		Me.txtAspecto.BorderColor = System.Drawing.Color.LightGray
		Me.txtAspecto.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtAspecto, "txtAspecto")
		Me.txtAspecto.Name = "txtAspecto"
		Me.txtAspecto.ReadOnly = True
		'
		'lnkAspecto
		'
		resources.ApplyResources(Me.lnkAspecto, "lnkAspecto")
		Me.lnkAspecto.Name = "lnkAspecto"
		Me.lnkAspecto.TabStop = True
		'
		'dtpFechaApli
		'
		Me.dtpFechaApli.BorderColor = System.Drawing.Color.LightGray
		resources.ApplyResources(Me.dtpFechaApli, "dtpFechaApli")
		Me.dtpFechaApli.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpFechaApli.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.dtpFechaApli.Name = "dtpFechaApli"
		Me.dtpFechaApli.Value = New Date(2005, 2, 4, 0, 0, 0, 0)
		'
		'Label5
		'
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.Name = "Label5"
		'
		'dtpFecha
		'
		Me.dtpFecha.BorderColor = System.Drawing.Color.LightGray
		resources.ApplyResources(Me.dtpFecha, "dtpFecha")
		Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpFecha.HighlightColor = System.Drawing.Color.RoyalBlue
		Me.dtpFecha.Name = "dtpFecha"
		Me.dtpFecha.Value = New Date(2005, 2, 4, 0, 0, 0, 0)
		'
		'txtDetalle
		'
		Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
		Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
		resources.ApplyResources(Me.txtDetalle, "txtDetalle")
		Me.txtDetalle.Name = "txtDetalle"
		'
		'Label3
		'
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.Name = "Label3"
		'
		'Label6
		'
		resources.ApplyResources(Me.Label6, "Label6")
		Me.Label6.Name = "Label6"
		'
		'gbNormal2
		'
		resources.ApplyResources(Me.gbNormal2, "gbNormal2")
		Me.gbNormal2.Controls.Add(Me.btCancelar)
		Me.gbNormal2.Controls.Add(Me.btBorrar)
		Me.gbNormal2.Controls.Add(Me.btAgregar)
		Me.gbNormal2.Controls.Add(Me.btModificar)
		Me.gbNormal2.Controls.Add(Me.btGuardar)
		Me.gbNormal2.Name = "gbNormal2"
		Me.gbNormal2.TabStop = False
		'
		'btCancelar
		'
		Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btCancelar, "btCancelar")
		Me.btCancelar.Name = "btCancelar"
		'
		'btBorrar
		'
		Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btBorrar, "btBorrar")
		Me.btBorrar.Name = "btBorrar"
		'
		'btAgregar
		'
		Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btAgregar, "btAgregar")
		Me.btAgregar.Name = "btAgregar"
		'
		'btModificar
		'
		Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btModificar, "btModificar")
		Me.btModificar.Name = "btModificar"
		'
		'btGuardar
		'
		Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
		resources.ApplyResources(Me.btGuardar, "btGuardar")
		Me.btGuardar.Name = "btGuardar"
		'
		'lvSugerencias
		'
		Me.lvSugerencias.AlterRowColor = System.Drawing.Color.Silver
		Me.lvSugerencias.AlterRowColors = False
		resources.ApplyResources(Me.lvSugerencias, "lvSugerencias")
		Me.lvSugerencias.BorderColor = System.Drawing.Color.Silver
		Me.lvSugerencias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvSugerencias.ColorSelected = True
		Me.lvSugerencias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SFecha, Me.Detalle, Me.SAspecto, Me.Fec_Aplicada})
		Me.lvSugerencias.FullRowSelect = True
		Me.lvSugerencias.GridLines = True
		Me.lvSugerencias.Name = "lvSugerencias"
		Me.lvSugerencias.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvSugerencias.SortInColumnClick = True
		Me.lvSugerencias.UseCompatibleStateImageBehavior = False
		Me.lvSugerencias.View = System.Windows.Forms.View.Details
		'
		'SFecha
		'
		resources.ApplyResources(Me.SFecha, "SFecha")
		'
		'Detalle
		'
		resources.ApplyResources(Me.Detalle, "Detalle")
		'
		'SAspecto
		'
		resources.ApplyResources(Me.SAspecto, "SAspecto")
		'
		'Fec_Aplicada
		'
		resources.ApplyResources(Me.Fec_Aplicada, "Fec_Aplicada")
		'
		'Discursos
		'
		Me.Discursos.Controls.Add(Me.lvDiscursos)
		resources.ApplyResources(Me.Discursos, "Discursos")
		Me.Discursos.Name = "Discursos"
		'
		'lvDiscursos
		'
		Me.lvDiscursos.AlterRowColor = System.Drawing.Color.Silver
		Me.lvDiscursos.AlterRowColors = False
		Me.lvDiscursos.BorderColor = System.Drawing.Color.Silver
		Me.lvDiscursos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvDiscursos.ColorSelected = True
		Me.lvDiscursos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, Me.Discurso, Me.Sala, Me.Titulo, Me.Fuente, Me.EstadoA, Me.Aspecto, Me.Marco, Me.Ayudantes, Me.Tiempo, Me.Asignacion, Me.Ejercicios, Me.Conclusion, Me.Mensaje, Me.Comentario})
		resources.ApplyResources(Me.lvDiscursos, "lvDiscursos")
		Me.lvDiscursos.FullRowSelect = True
		Me.lvDiscursos.GridLines = True
		Me.lvDiscursos.Name = "lvDiscursos"
		Me.lvDiscursos.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvDiscursos.SortInColumnClick = True
		Me.lvDiscursos.Sorting = System.Windows.Forms.SortOrder.Descending
		Me.lvDiscursos.UseCompatibleStateImageBehavior = False
		Me.lvDiscursos.View = System.Windows.Forms.View.Details
		'
		'Fecha
		'
		resources.ApplyResources(Me.Fecha, "Fecha")
		'
		'Discurso
		'
		resources.ApplyResources(Me.Discurso, "Discurso")
		'
		'Sala
		'
		resources.ApplyResources(Me.Sala, "Sala")
		'
		'Titulo
		'
		resources.ApplyResources(Me.Titulo, "Titulo")
		'
		'Fuente
		'
		resources.ApplyResources(Me.Fuente, "Fuente")
		'
		'EstadoA
		'
		resources.ApplyResources(Me.EstadoA, "EstadoA")
		'
		'Aspecto
		'
		resources.ApplyResources(Me.Aspecto, "Aspecto")
		'
		'Marco
		'
		resources.ApplyResources(Me.Marco, "Marco")
		'
		'Ayudantes
		'
		resources.ApplyResources(Me.Ayudantes, "Ayudantes")
		'
		'Tiempo
		'
		resources.ApplyResources(Me.Tiempo, "Tiempo")
		'
		'Asignacion
		'
		resources.ApplyResources(Me.Asignacion, "Asignacion")
		'
		'Ejercicios
		'
		resources.ApplyResources(Me.Ejercicios, "Ejercicios")
		'
		'Conclusion
		'
		resources.ApplyResources(Me.Conclusion, "Conclusion")
		'
		'Mensaje
		'
		resources.ApplyResources(Me.Mensaje, "Mensaje")
		'
		'Comentario
		'
		resources.ApplyResources(Me.Comentario, "Comentario")
		'
		'Marcos
		'
		Me.Marcos.Controls.Add(Me.lvMarcos)
		resources.ApplyResources(Me.Marcos, "Marcos")
		Me.Marcos.Name = "Marcos"
		'
		'lvMarcos
		'
		Me.lvMarcos.AlterRowColor = System.Drawing.Color.Silver
		Me.lvMarcos.AlterRowColors = False
		Me.lvMarcos.BorderColor = System.Drawing.Color.Silver
		Me.lvMarcos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvMarcos.ColorSelected = True
		Me.lvMarcos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdM, Me.MarcoM, Me.FechaM})
		resources.ApplyResources(Me.lvMarcos, "lvMarcos")
		Me.lvMarcos.FullRowSelect = True
		Me.lvMarcos.GridLines = True
		Me.lvMarcos.Name = "lvMarcos"
		Me.lvMarcos.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvMarcos.SortInColumnClick = True
		Me.lvMarcos.UseCompatibleStateImageBehavior = False
		Me.lvMarcos.View = System.Windows.Forms.View.Details
		'
		'IdM
		'
		resources.ApplyResources(Me.IdM, "IdM")
		'
		'MarcoM
		'
		resources.ApplyResources(Me.MarcoM, "MarcoM")
		'
		'FechaM
		'
		resources.ApplyResources(Me.FechaM, "FechaM")
		'
		'Ayudante
		'
		Me.Ayudante.Controls.Add(Me.lvAyudante)
		resources.ApplyResources(Me.Ayudante, "Ayudante")
		Me.Ayudante.Name = "Ayudante"
		'
		'lvAyudante
		'
		Me.lvAyudante.AlterRowColor = System.Drawing.Color.Silver
		Me.lvAyudante.AlterRowColors = False
		Me.lvAyudante.BorderColor = System.Drawing.Color.Silver
		Me.lvAyudante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvAyudante.ColorSelected = True
		Me.lvAyudante.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.Asignada, Me.Tiempo1, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
		resources.ApplyResources(Me.lvAyudante, "lvAyudante")
		Me.lvAyudante.FullRowSelect = True
		Me.lvAyudante.GridLines = True
		Me.lvAyudante.Name = "lvAyudante"
		Me.lvAyudante.SelectedColor = System.Drawing.Color.LightSteelBlue
		Me.lvAyudante.SortInColumnClick = True
		Me.lvAyudante.Sorting = System.Windows.Forms.SortOrder.Descending
		Me.lvAyudante.UseCompatibleStateImageBehavior = False
		Me.lvAyudante.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
		'
		'ColumnHeader2
		'
		resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
		'
		'ColumnHeader3
		'
		resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
		'
		'ColumnHeader4
		'
		resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
		'
		'ColumnHeader5
		'
		resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
		'
		'ColumnHeader6
		'
		resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
		'
		'ColumnHeader7
		'
		resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
		'
		'ColumnHeader8
		'
		resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
		'
		'Asignada
		'
		resources.ApplyResources(Me.Asignada, "Asignada")
		'
		'Tiempo1
		'
		resources.ApplyResources(Me.Tiempo1, "Tiempo1")
		'
		'ColumnHeader10
		'
		resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
		'
		'ColumnHeader11
		'
		resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
		'
		'ColumnHeader12
		'
		resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
		'
		'ColumnHeader13
		'
		resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
		'
		'ColumnHeader14
		'
		resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
		'
		'frmSeguimiento
		'
		resources.ApplyResources(Me, "$this")
		Me.CancelButton = Me.btCerrar
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.gbNormal)
		Me.Name = "frmSeguimiento"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.gbNormal.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.Datos.ResumeLayout(False)
		Me.paNormal.ResumeLayout(False)
		Me.paNormal.PerformLayout
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout
		Me.Aspectos.ResumeLayout(False)
		Me.Comentarios.ResumeLayout(False)
		Me.paValues.ResumeLayout(False)
		Me.paValues.PerformLayout
		Me.gbNormal2.ResumeLayout(False)
		Me.Discursos.ResumeLayout(False)
		Me.Marcos.ResumeLayout(False)
		Me.Ayudante.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
