Partial Class MDITS2
    Inherits System.Windows.Forms.Form

    'Nota: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDITS2))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuRegistros = New System.Windows.Forms.MenuItem()
        Me.mnuInicializar = New System.Windows.Forms.MenuItem()
        Me.mnuBorrarMes = New System.Windows.Forms.MenuItem()
        Me.mnuCleanOldData = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuRespaldar = New System.Windows.Forms.MenuItem()
        Me.mnuRecuperar = New System.Windows.Forms.MenuItem()
        Me.mnuConfiguracion = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuWizard = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuSalir = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuMantEst = New System.Windows.Forms.MenuItem()
        Me.mnuEstEstudiante = New System.Windows.Forms.MenuItem()
        Me.mnuAsignaciones = New System.Windows.Forms.MenuItem()
        Me.mnuAOFuera = New System.Windows.Forms.MenuItem()
        Me.mnuMantAsp = New System.Windows.Forms.MenuItem()
        Me.mnuMantMar = New System.Windows.Forms.MenuItem()
        Me.mnuMantDis = New System.Windows.Forms.MenuItem()
        Me.mnuMantCat = New System.Windows.Forms.MenuItem()
        Me.mnuMantEsta = New System.Windows.Forms.MenuItem()
        Me.mnuMantGrupo = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuTipoNota = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuPrograma = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.mnuAsgActual = New System.Windows.Forms.MenuItem()
        Me.mnuAsgAnt = New System.Windows.Forms.MenuItem()
        Me.mnuEntrega = New System.Windows.Forms.MenuItem()
        Me.mnuSeguimiento = New System.Windows.Forms.MenuItem()
        Me.mnuNotas = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.mnuInf = New System.Windows.Forms.MenuItem()
        Me.mnuInfPro = New System.Windows.Forms.MenuItem()
        Me.mnuResultado = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.mnuListEst = New System.Windows.Forms.MenuItem()
        Me.mnuListAsp = New System.Windows.Forms.MenuItem()
        Me.mnuListAsps = New System.Windows.Forms.MenuItem()
        Me.mnuListEstGrupo = New System.Windows.Forms.MenuItem()
        Me.mnuListTabla = New System.Windows.Forms.MenuItem()
        Me.mnuEstats = New System.Windows.Forms.MenuItem()
        Me.mnuEstadistics = New System.Windows.Forms.MenuItem()
        Me.mnuEstadisticas = New System.Windows.Forms.MenuItem()
        Me.mnuEstEscuela = New System.Windows.Forms.MenuItem()
        Me.mnuControlAO = New System.Windows.Forms.MenuItem()
        Me.mnuVentanas = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuAyudante = New System.Windows.Forms.MenuItem()
        Me.mnuAyuda = New System.Windows.Forms.MenuItem()
        Me.mnuOnLine = New System.Windows.Forms.MenuItem()
        Me.mnuWWW = New System.Windows.Forms.MenuItem()
        Me.mnuVersion = New System.Windows.Forms.MenuItem()
        Me.mnuAcerca = New System.Windows.Forms.MenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.nav02_Calif = New dormevan.NavigationBar.NaviBand(Me.components)
        Me.DormevanPanel2 = New melteLix.dormevanPanel()
        Me.btSeguimiento = New melteLix.dormevanButton()
        Me.btCalificar = New melteLix.dormevanButton()
        Me.btPrintCalif = New melteLix.dormevanButton()
        Me.nav01_Generar = New dormevan.NavigationBar.NaviBand(Me.components)
        Me.paTool = New melteLix.dormevanPanel()
        Me.btEntrega = New melteLix.dormevanButton()
        Me.btAsignacion = New melteLix.dormevanButton()
        Me.btInforme = New melteLix.dormevanButton()
        Me.btAsignaciones = New melteLix.dormevanButton()
        Me.btEstudiantes = New melteLix.dormevanButton()
        Me.btPrograma = New melteLix.dormevanButton()
        Me.nav04_Utils = New dormevan.NavigationBar.NaviBand(Me.components)
        Me.DormevanPanel3 = New melteLix.dormevanPanel()
        Me.btBackUp2 = New melteLix.dormevanButton()
        Me.btBackUp = New melteLix.dormevanButton()
        Me.btImportar = New melteLix.dormevanButton()
        Me.btNotes = New melteLix.dormevanButton()
        Me.btConfiguracion = New melteLix.dormevanButton()
        Me.nav03_Reports = New dormevan.NavigationBar.NaviBand(Me.components)
        Me.DormevanPanel1 = New melteLix.dormevanPanel()
        Me.btEstEscuela = New melteLix.dormevanButton()
        Me.btAspectos = New melteLix.dormevanButton()
        Me.btTabla = New melteLix.dormevanButton()
        Me.btResults = New melteLix.dormevanButton()
        Me.paTools = New System.Windows.Forms.Panel()
        Me.navigator = New dormevan.NavigationBar.NaviBar(Me.components)
        Me.nav05_Cerrar = New dormevan.NavigationBar.NaviBand(Me.components)
        Me.DormevanCollapsibleSplitter1 = New melteLix.dormevanCollapsibleSplitter()
        Me.savefile = New System.Windows.Forms.SaveFileDialog()
        Me.openfile = New System.Windows.Forms.OpenFileDialog()
        Me.DormevanMenuProvider1 = New melteLix.dormevanMenuProvider(Me.components)
        Me.DormevanOfficeMenus1 = New melteLix.dormevanOfficeMenus(Me.components)
        Me.DormevanMdiClientColor1 = New melteLix.dormevanMdiClientColor()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuActualizar = New System.Windows.Forms.MenuItem()
        Me.nav02_Calif.ClientArea.SuspendLayout()
        Me.nav02_Calif.SuspendLayout()
        Me.DormevanPanel2.SuspendLayout()
        Me.nav01_Generar.ClientArea.SuspendLayout()
        Me.nav01_Generar.SuspendLayout()
        Me.paTool.SuspendLayout()
        Me.nav04_Utils.ClientArea.SuspendLayout()
        Me.nav04_Utils.SuspendLayout()
        Me.DormevanPanel3.SuspendLayout()
        Me.nav03_Reports.ClientArea.SuspendLayout()
        Me.nav03_Reports.SuspendLayout()
        Me.DormevanPanel1.SuspendLayout()
        Me.paTools.SuspendLayout()
        CType(Me.navigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navigator.SuspendLayout()
        Me.nav05_Cerrar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "3-Gray-Paper-Box-icon.png")
        Me.ImageList1.Images.SetKeyName(1, "AlienAqua avedesk.png")
        Me.ImageList1.Images.SetKeyName(2, "calendar.png")
        Me.ImageList1.Images.SetKeyName(3, "calendar_ico.png")
        Me.ImageList1.Images.SetKeyName(4, "CalendarNov.png")
        Me.ImageList1.Images.SetKeyName(5, "chart.png")
        Me.ImageList1.Images.SetKeyName(6, "Community Help.png")
        Me.ImageList1.Images.SetKeyName(7, "Contacts.png")
        Me.ImageList1.Images.SetKeyName(8, "Document.ico")
        Me.ImageList1.Images.SetKeyName(9, "exe-icon_2.png")
        Me.ImageList1.Images.SetKeyName(10, "External.ico")
        Me.ImageList1.Images.SetKeyName(11, "files_256.png")
        Me.ImageList1.Images.SetKeyName(12, "folder.png")
        Me.ImageList1.Images.SetKeyName(13, "Folder_256.png")
        Me.ImageList1.Images.SetKeyName(14, "folder_DocumentsBW.png")
        Me.ImageList1.Images.SetKeyName(15, "hdd-mount-icon.png")
        Me.ImageList1.Images.SetKeyName(16, "hdd-unmount-icon.png")
        Me.ImageList1.Images.SetKeyName(17, "kate-icon.png")
        Me.ImageList1.Images.SetKeyName(18, "Mes Documents.png")
        Me.ImageList1.Images.SetKeyName(19, "Printer_Text.png")
        Me.ImageList1.Images.SetKeyName(20, "Public-Folder-icon.png")
        Me.ImageList1.Images.SetKeyName(21, "rich_text_format.png")
        Me.ImageList1.Images.SetKeyName(22, "rich_text_format_ico.png")
        Me.ImageList1.Images.SetKeyName(23, "Text.ico")
        Me.ImageList1.Images.SetKeyName(24, "User Card.png")
        Me.ImageList1.Images.SetKeyName(25, "windows-7-identity-icon.png")
        Me.ImageList1.Images.SetKeyName(26, "txt.png")
        Me.ImageList1.Images.SetKeyName(27, "checklist[1].png")
        Me.ImageList1.Images.SetKeyName(28, "help_and_supports.png")
        Me.ImageList1.Images.SetKeyName(29, "workgroup-icon.png")
        Me.ImageList1.Images.SetKeyName(30, "internet.png")
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem7, Me.MenuItem14, Me.MenuItem20, Me.mnuEstadistics, Me.mnuVentanas, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem1, -1)
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegistros, Me.MenuItem3, Me.mnuConfiguracion, Me.MenuItem6, Me.mnuWizard, Me.MenuItem5, Me.mnuSalir})
        Me.MenuItem1.OwnerDraw = True
        Me.MenuItem1.Text = "Sistema"
        '
        'mnuRegistros
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuRegistros, -1)
        Me.mnuRegistros.Index = 0
        Me.mnuRegistros.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInicializar, Me.mnuBorrarMes, Me.mnuCleanOldData})
        Me.mnuRegistros.OwnerDraw = True
        Me.mnuRegistros.Text = "Registros"
        '
        'mnuInicializar
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuInicializar, -1)
        Me.mnuInicializar.Index = 0
        Me.mnuInicializar.OwnerDraw = True
        Me.mnuInicializar.Text = "Inicializar Sistema de Datos"
        '
        'mnuBorrarMes
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuBorrarMes, -1)
        Me.mnuBorrarMes.Index = 1
        Me.mnuBorrarMes.OwnerDraw = True
        Me.mnuBorrarMes.Text = "Borrar Registros"
        '
        'mnuCleanOldData
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuCleanOldData, -1)
        Me.mnuCleanOldData.Index = 2
        Me.mnuCleanOldData.OwnerDraw = True
        Me.mnuCleanOldData.Text = "Limpiar datos anticuados"
        '
        'MenuItem3
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem3, -1)
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRespaldar, Me.mnuRecuperar})
        Me.MenuItem3.OwnerDraw = True
        Me.MenuItem3.Text = "Respaldo"
        '
        'mnuRespaldar
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuRespaldar, -1)
        Me.mnuRespaldar.Index = 0
        Me.mnuRespaldar.OwnerDraw = True
        Me.mnuRespaldar.Text = "Respaldar Datos"
        '
        'mnuRecuperar
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuRecuperar, -1)
        Me.mnuRecuperar.Index = 1
        Me.mnuRecuperar.OwnerDraw = True
        Me.mnuRecuperar.Text = "Recuperar desde respaldo"
        '
        'mnuConfiguracion
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuConfiguracion, -1)
        Me.mnuConfiguracion.Index = 2
        Me.mnuConfiguracion.OwnerDraw = True
        Me.mnuConfiguracion.Text = "Configuración"
        '
        'MenuItem6
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem6, -1)
        Me.MenuItem6.Index = 3
        Me.MenuItem6.OwnerDraw = True
        Me.MenuItem6.Text = "-"
        '
        'mnuWizard
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuWizard, -1)
        Me.mnuWizard.Index = 4
        Me.mnuWizard.OwnerDraw = True
        Me.mnuWizard.Text = "Ayudante"
        '
        'MenuItem5
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem5, -1)
        Me.MenuItem5.Index = 5
        Me.MenuItem5.OwnerDraw = True
        Me.MenuItem5.Text = "-"
        '
        'mnuSalir
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuSalir, -1)
        Me.mnuSalir.Index = 6
        Me.mnuSalir.OwnerDraw = True
        Me.mnuSalir.Text = "Salir"
        '
        'MenuItem7
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem7, -1)
        Me.MenuItem7.Index = 1
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMantEst, Me.mnuMantAsp, Me.mnuMantMar, Me.mnuMantDis, Me.mnuMantCat, Me.mnuMantEsta, Me.mnuMantGrupo, Me.MenuItem2, Me.mnuTipoNota})
        Me.MenuItem7.OwnerDraw = True
        Me.MenuItem7.Text = "&Datos"
        '
        'mnuMantEst
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantEst, -1)
        Me.mnuMantEst.Index = 0
        Me.mnuMantEst.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEstEstudiante, Me.mnuAsignaciones, Me.mnuAOFuera})
        Me.mnuMantEst.OwnerDraw = True
        Me.mnuMantEst.Text = "D&iscursantes"
        '
        'mnuEstEstudiante
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEstEstudiante, -1)
        Me.mnuEstEstudiante.Index = 0
        Me.mnuEstEstudiante.OwnerDraw = True
        Me.mnuEstEstudiante.Text = "Participantes"
        '
        'mnuAsignaciones
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAsignaciones, -1)
        Me.mnuAsignaciones.Index = 1
        Me.mnuAsignaciones.OwnerDraw = True
        Me.mnuAsignaciones.Text = "Histórico Asignaciones"
        '
        'mnuAOFuera
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAOFuera, -1)
        Me.mnuAOFuera.Index = 2
        Me.mnuAOFuera.OwnerDraw = True
        Me.mnuAOFuera.Text = "Aspectos de Oratoria fuera de Programa"
        '
        'mnuMantAsp
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantAsp, -1)
        Me.mnuMantAsp.Index = 1
        Me.mnuMantAsp.OwnerDraw = True
        Me.mnuMantAsp.Text = "Aspectos de Oratoria"
        '
        'mnuMantMar
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantMar, -1)
        Me.mnuMantMar.Index = 2
        Me.mnuMantMar.OwnerDraw = True
        Me.mnuMantMar.Text = "Marcos de Circunstancias"
        '
        'mnuMantDis
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantDis, -1)
        Me.mnuMantDis.Index = 3
        Me.mnuMantDis.OwnerDraw = True
        Me.mnuMantDis.Text = "Discursos"
        '
        'mnuMantCat
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantCat, -1)
        Me.mnuMantCat.Index = 4
        Me.mnuMantCat.OwnerDraw = True
        Me.mnuMantCat.Text = "Categorias"
        '
        'mnuMantEsta
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantEsta, -1)
        Me.mnuMantEsta.Index = 5
        Me.mnuMantEsta.OwnerDraw = True
        Me.mnuMantEsta.Text = "Estados"
        '
        'mnuMantGrupo
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuMantGrupo, -1)
        Me.mnuMantGrupo.Index = 6
        Me.mnuMantGrupo.OwnerDraw = True
        Me.mnuMantGrupo.Text = "Grupos"
        '
        'MenuItem2
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem2, -1)
        Me.MenuItem2.Index = 7
        Me.MenuItem2.OwnerDraw = True
        Me.MenuItem2.Text = "Sexos"
        Me.MenuItem2.Visible = False
        '
        'mnuTipoNota
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuTipoNota, -1)
        Me.mnuTipoNota.Index = 8
        Me.mnuTipoNota.OwnerDraw = True
        Me.mnuTipoNota.Text = "Tipos de Notas"
        '
        'MenuItem14
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem14, -1)
        Me.MenuItem14.Index = 2
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrograma, Me.MenuItem16, Me.mnuSeguimiento, Me.mnuNotas})
        Me.MenuItem14.OwnerDraw = True
        Me.MenuItem14.Text = "Reunión"
        '
        'mnuPrograma
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuPrograma, -1)
        Me.mnuPrograma.Index = 0
        Me.mnuPrograma.OwnerDraw = True
        Me.mnuPrograma.Text = "Programa"
        '
        'MenuItem16
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem16, -1)
        Me.MenuItem16.Index = 1
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAsgActual, Me.mnuAsgAnt, Me.mnuEntrega})
        Me.MenuItem16.OwnerDraw = True
        Me.MenuItem16.Text = "Asignaciones"
        '
        'mnuAsgActual
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAsgActual, -1)
        Me.mnuAsgActual.Index = 0
        Me.mnuAsgActual.OwnerDraw = True
        Me.mnuAsgActual.Text = "Actual"
        '
        'mnuAsgAnt
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAsgAnt, -1)
        Me.mnuAsgAnt.Index = 1
        Me.mnuAsgAnt.OwnerDraw = True
        Me.mnuAsgAnt.Text = "Histórico"
        '
        'mnuEntrega
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEntrega, -1)
        Me.mnuEntrega.Index = 2
        Me.mnuEntrega.OwnerDraw = True
        Me.mnuEntrega.Text = "Entrega"
        '
        'mnuSeguimiento
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuSeguimiento, -1)
        Me.mnuSeguimiento.Index = 2
        Me.mnuSeguimiento.OwnerDraw = True
        Me.mnuSeguimiento.Text = "Seguimiento"
        '
        'mnuNotas
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuNotas, -1)
        Me.mnuNotas.Index = 3
        Me.mnuNotas.OwnerDraw = True
        Me.mnuNotas.Text = "Notas"
        '
        'MenuItem20
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem20, -1)
        Me.MenuItem20.Index = 3
        Me.MenuItem20.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInf, Me.mnuInfPro, Me.mnuResultado, Me.MenuItem23, Me.MenuItem27, Me.mnuEstats})
        Me.MenuItem20.OwnerDraw = True
        Me.MenuItem20.Text = "Informes"
        '
        'mnuInf
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuInf, -1)
        Me.mnuInf.Index = 0
        Me.mnuInf.OwnerDraw = True
        Me.mnuInf.Text = "Asignaciones"
        '
        'mnuInfPro
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuInfPro, -1)
        Me.mnuInfPro.Index = 1
        Me.mnuInfPro.OwnerDraw = True
        Me.mnuInfPro.Text = "Programa "
        '
        'mnuResultado
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuResultado, -1)
        Me.mnuResultado.Index = 2
        Me.mnuResultado.OwnerDraw = True
        Me.mnuResultado.Text = "Hoja de Resultados"
        '
        'MenuItem23
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem23, -1)
        Me.MenuItem23.Index = 3
        Me.MenuItem23.OwnerDraw = True
        Me.MenuItem23.Text = "Participante"
        Me.MenuItem23.Visible = False
        '
        'MenuItem27
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem27, -1)
        Me.MenuItem27.Index = 4
        Me.MenuItem27.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuListEst, Me.mnuListAsp, Me.mnuListAsps, Me.mnuListEstGrupo, Me.mnuListTabla})
        Me.MenuItem27.OwnerDraw = True
        Me.MenuItem27.Text = "Listados"
        '
        'mnuListEst
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuListEst, -1)
        Me.mnuListEst.Index = 0
        Me.mnuListEst.OwnerDraw = True
        Me.mnuListEst.Text = "Participantes"
        '
        'mnuListAsp
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuListAsp, -1)
        Me.mnuListAsp.Index = 1
        Me.mnuListAsp.OwnerDraw = True
        Me.mnuListAsp.Text = "Aspectos de Oratoria"
        '
        'mnuListAsps
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuListAsps, -1)
        Me.mnuListAsps.Index = 2
        Me.mnuListAsps.OwnerDraw = True
        Me.mnuListAsps.Text = "Marcos de Circunstancias"
        '
        'mnuListEstGrupo
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuListEstGrupo, -1)
        Me.mnuListEstGrupo.Index = 3
        Me.mnuListEstGrupo.OwnerDraw = True
        Me.mnuListEstGrupo.Text = "Participantes por Grupo"
        Me.mnuListEstGrupo.Visible = False
        '
        'mnuListTabla
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuListTabla, -1)
        Me.mnuListTabla.Index = 4
        Me.mnuListTabla.OwnerDraw = True
        Me.mnuListTabla.Text = "Tabla de Asignación"
        '
        'mnuEstats
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEstats, -1)
        Me.mnuEstats.Index = 5
        Me.mnuEstats.OwnerDraw = True
        Me.mnuEstats.Text = "Estadísticas"
        Me.mnuEstats.Visible = False
        '
        'mnuEstadistics
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEstadistics, -1)
        Me.mnuEstadistics.Index = 4
        Me.mnuEstadistics.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEstadisticas, Me.mnuEstEscuela, Me.mnuControlAO})
        Me.mnuEstadistics.OwnerDraw = True
        Me.mnuEstadistics.Text = "Estadisticas"
        '
        'mnuEstadisticas
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEstadisticas, -1)
        Me.mnuEstadisticas.Index = 0
        Me.mnuEstadisticas.OwnerDraw = True
        Me.mnuEstadisticas.Text = "Generales"
        '
        'mnuEstEscuela
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuEstEscuela, -1)
        Me.mnuEstEscuela.Index = 1
        Me.mnuEstEscuela.OwnerDraw = True
        Me.mnuEstEscuela.Text = "Reunión"
        '
        'mnuControlAO
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuControlAO, -1)
        Me.mnuControlAO.Index = 2
        Me.mnuControlAO.OwnerDraw = True
        Me.mnuControlAO.Text = "Aspectos de Oratoria"
        '
        'mnuVentanas
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuVentanas, -1)
        Me.mnuVentanas.Index = 5
        Me.mnuVentanas.MdiList = True
        Me.mnuVentanas.OwnerDraw = True
        Me.mnuVentanas.Text = "Ventanas"
        '
        'MenuItem4
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem4, -1)
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAyudante, Me.mnuAyuda, Me.mnuOnLine, Me.mnuWWW, Me.MenuItem8, Me.mnuVersion})
        Me.MenuItem4.OwnerDraw = True
        Me.MenuItem4.Text = "Ayuda"
        '
        'mnuAyudante
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAyudante, -1)
        Me.mnuAyudante.Index = 0
        Me.mnuAyudante.OwnerDraw = True
        Me.mnuAyudante.Text = "Ver Ayudante"
        Me.mnuAyudante.Visible = False
        '
        'mnuAyuda
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAyuda, -1)
        Me.mnuAyuda.Index = 1
        Me.mnuAyuda.OwnerDraw = True
        Me.mnuAyuda.Text = "Ver Ayuda"
        Me.mnuAyuda.Visible = False
        '
        'mnuOnLine
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuOnLine, -1)
        Me.mnuOnLine.Index = 2
        Me.mnuOnLine.OwnerDraw = True
        Me.mnuOnLine.Text = "Ver Ayuda en línea"
        '
        'mnuWWW
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuWWW, -1)
        Me.mnuWWW.Index = 3
        Me.mnuWWW.OwnerDraw = True
        Me.mnuWWW.Text = "Ir Página Oficial"
        '
        'mnuVersion
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuVersion, -1)
        Me.mnuVersion.Index = 5
        Me.mnuVersion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuActualizar, Me.mnuAcerca})
        Me.mnuVersion.OwnerDraw = True
        Me.mnuVersion.Text = "Versión"
        '
        'mnuAcerca
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuAcerca, -1)
        Me.mnuAcerca.Index = 1
        Me.mnuAcerca.OwnerDraw = True
        Me.mnuAcerca.Text = "Versión Actual"
        '
        'nav02_Calif
        '
        '
        'nav02_Calif.ClientArea
        '
        Me.nav02_Calif.ClientArea.Controls.Add(Me.DormevanPanel2)
        Me.nav02_Calif.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nav02_Calif.ClientArea.Name = "ClientArea"
        Me.nav02_Calif.ClientArea.Size = New System.Drawing.Size(146, 264)
        Me.nav02_Calif.ClientArea.TabIndex = 0
        Me.nav02_Calif.LargeImage = Global.dormevan.LM.My.Resources.Resources.rich_text_format_ico
        Me.nav02_Calif.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.nav02_Calif.Location = New System.Drawing.Point(1, 30)
        Me.nav02_Calif.Name = "nav02_Calif"
        Me.nav02_Calif.Size = New System.Drawing.Size(146, 264)
        Me.nav02_Calif.SmallImage = Global.dormevan.LM.My.Resources.Resources.rich_text_format_ico
        Me.nav02_Calif.TabIndex = 5
        Me.nav02_Calif.Text = "Calificación"
        Me.ToolTip.SetToolTip(Me.nav02_Calif, "Herramientas de calificacion")
        '
        'DormevanPanel2
        '
        Me.DormevanPanel2.AutoScroll = True
        Me.DormevanPanel2.BackColor = System.Drawing.Color.Silver
        Me.DormevanPanel2.BackColor2 = System.Drawing.Color.Transparent
        Me.DormevanPanel2.BorderColor = System.Drawing.Color.Transparent
        Me.DormevanPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel2.BorderWidth = 0
        Me.DormevanPanel2.Controls.Add(Me.btSeguimiento)
        Me.DormevanPanel2.Controls.Add(Me.btCalificar)
        Me.DormevanPanel2.Controls.Add(Me.btPrintCalif)
        Me.DormevanPanel2.CurveMode = melteLix.CornerCurveMode.None
        Me.DormevanPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DormevanPanel2.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel2.Location = New System.Drawing.Point(0, 0)
        Me.DormevanPanel2.Name = "DormevanPanel2"
        Me.DormevanPanel2.Size = New System.Drawing.Size(146, 264)
        Me.DormevanPanel2.TabIndex = 3
        '
        'btSeguimiento
        '
        Me.btSeguimiento.BackColor = System.Drawing.Color.Transparent
        Me.btSeguimiento.BorderColor = System.Drawing.Color.White
        Me.btSeguimiento.BorderWidth = 0.5!
        Me.btSeguimiento.Dock = System.Windows.Forms.DockStyle.Top
        Me.btSeguimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSeguimiento.ForeColor = System.Drawing.Color.Black
        Me.btSeguimiento.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btSeguimiento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSeguimiento.ImageKey = "Community Help.png"
        Me.btSeguimiento.ImageList = Me.ImageList1
        Me.btSeguimiento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btSeguimiento.Location = New System.Drawing.Point(0, 130)
        Me.btSeguimiento.Name = "btSeguimiento"
        Me.btSeguimiento.Size = New System.Drawing.Size(146, 65)
        Me.btSeguimiento.TabIndex = 2
        Me.btSeguimiento.Text = "Seguimiento Personal"
        Me.btSeguimiento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btSeguimiento, resources.GetString("btSeguimiento.ToolTip"))
        Me.btSeguimiento.UseVisualStyleBackColor = False
        '
        'btCalificar
        '
        Me.btCalificar.BackColor = System.Drawing.Color.Transparent
        Me.btCalificar.BorderColor = System.Drawing.Color.White
        Me.btCalificar.BorderWidth = 0.5!
        Me.btCalificar.Dock = System.Windows.Forms.DockStyle.Top
        Me.btCalificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCalificar.ForeColor = System.Drawing.Color.Black
        Me.btCalificar.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btCalificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCalificar.ImageKey = "rich_text_format.png"
        Me.btCalificar.ImageList = Me.ImageList1
        Me.btCalificar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btCalificar.Location = New System.Drawing.Point(0, 65)
        Me.btCalificar.Name = "btCalificar"
        Me.btCalificar.Size = New System.Drawing.Size(146, 65)
        Me.btCalificar.TabIndex = 11
        Me.btCalificar.Text = "Calificar Asignaciones"
        Me.btCalificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btCalificar, resources.GetString("btCalificar.ToolTip"))
        Me.btCalificar.UseVisualStyleBackColor = False
        '
        'btPrintCalif
        '
        Me.btPrintCalif.BackColor = System.Drawing.Color.Transparent
        Me.btPrintCalif.BorderColor = System.Drawing.Color.White
        Me.btPrintCalif.BorderWidth = 0.5!
        Me.btPrintCalif.Dock = System.Windows.Forms.DockStyle.Top
        Me.btPrintCalif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPrintCalif.ForeColor = System.Drawing.Color.Black
        Me.btPrintCalif.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btPrintCalif.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPrintCalif.ImageKey = "checklist[1].png"
        Me.btPrintCalif.ImageList = Me.ImageList1
        Me.btPrintCalif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btPrintCalif.Location = New System.Drawing.Point(0, 0)
        Me.btPrintCalif.Name = "btPrintCalif"
        Me.btPrintCalif.Size = New System.Drawing.Size(146, 65)
        Me.btPrintCalif.TabIndex = 12
        Me.btPrintCalif.Text = "Generar Hoja para Calificar"
        Me.btPrintCalif.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btPrintCalif, "Hoja de Calificar Asignaciones")
        Me.btPrintCalif.UseVisualStyleBackColor = False
        '
        'nav01_Generar
        '
        Me.nav01_Generar.BackColor = System.Drawing.Color.DarkGray
        '
        'nav01_Generar.ClientArea
        '
        Me.nav01_Generar.ClientArea.Controls.Add(Me.paTool)
        Me.nav01_Generar.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nav01_Generar.ClientArea.Name = "ClientArea"
        Me.nav01_Generar.ClientArea.Size = New System.Drawing.Size(146, 264)
        Me.nav01_Generar.ClientArea.TabIndex = 0
        Me.nav01_Generar.LargeImage = Global.dormevan.LM.My.Resources.Resources.calendar_ico
        Me.nav01_Generar.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.nav01_Generar.Location = New System.Drawing.Point(1, 30)
        Me.nav01_Generar.Name = "nav01_Generar"
        Me.nav01_Generar.Size = New System.Drawing.Size(146, 264)
        Me.nav01_Generar.SmallImage = Global.dormevan.LM.My.Resources.Resources.calendar_ico
        Me.nav01_Generar.TabIndex = 3
        Me.nav01_Generar.Text = "Generación"
        Me.ToolTip.SetToolTip(Me.nav01_Generar, "Herramientas de generacion")
        '
        'paTool
        '
        Me.paTool.AutoScroll = True
        Me.paTool.BackColor = System.Drawing.Color.Silver
        Me.paTool.BackColor2 = System.Drawing.Color.Transparent
        Me.paTool.BorderColor = System.Drawing.Color.Transparent
        Me.paTool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paTool.BorderWidth = 0
        Me.paTool.Controls.Add(Me.btEntrega)
        Me.paTool.Controls.Add(Me.btAsignacion)
        Me.paTool.Controls.Add(Me.btInforme)
        Me.paTool.Controls.Add(Me.btAsignaciones)
        Me.paTool.Controls.Add(Me.btEstudiantes)
        Me.paTool.Controls.Add(Me.btPrograma)
        Me.paTool.CurveMode = melteLix.CornerCurveMode.None
        Me.paTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paTool.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paTool.Location = New System.Drawing.Point(0, 0)
        Me.paTool.Name = "paTool"
        Me.paTool.Size = New System.Drawing.Size(146, 264)
        Me.paTool.TabIndex = 2
        '
        'btEntrega
        '
        Me.btEntrega.BackColor = System.Drawing.Color.Transparent
        Me.btEntrega.BorderColor = System.Drawing.Color.White
        Me.btEntrega.BorderWidth = 0.5!
        Me.btEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.btEntrega.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btEntrega.ForeColor = System.Drawing.Color.Black
        Me.btEntrega.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btEntrega.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btEntrega.ImageKey = "Mes Documents.png"
        Me.btEntrega.ImageList = Me.ImageList1
        Me.btEntrega.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btEntrega.Location = New System.Drawing.Point(0, 325)
        Me.btEntrega.Name = "btEntrega"
        Me.btEntrega.Size = New System.Drawing.Size(129, 65)
        Me.btEntrega.TabIndex = 10
        Me.btEntrega.Text = "Entregar Hojas de Asignación"
        Me.btEntrega.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btEntrega, "Control de Entrega de asignaciones. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sirve para llevar el control de" & _
                " las partes ya entregadas. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Así nunca olvidaremos si la entregamos o no.")
        Me.btEntrega.UseVisualStyleBackColor = False
        '
        'btAsignacion
        '
        Me.btAsignacion.BackColor = System.Drawing.Color.Transparent
        Me.btAsignacion.BorderColor = System.Drawing.Color.White
        Me.btAsignacion.BorderWidth = 0.5!
        Me.btAsignacion.Dock = System.Windows.Forms.DockStyle.Top
        Me.btAsignacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAsignacion.ForeColor = System.Drawing.Color.Black
        Me.btAsignacion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btAsignacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAsignacion.ImageKey = "Printer_Text.png"
        Me.btAsignacion.ImageList = Me.ImageList1
        Me.btAsignacion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btAsignacion.Location = New System.Drawing.Point(0, 260)
        Me.btAsignacion.Name = "btAsignacion"
        Me.btAsignacion.Size = New System.Drawing.Size(129, 65)
        Me.btAsignacion.TabIndex = 8
        Me.btAsignacion.Text = "Imprimir Asignaciones"
        Me.btAsignacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btAsignacion, resources.GetString("btAsignacion.ToolTip"))
        Me.btAsignacion.UseVisualStyleBackColor = False
        '
        'btInforme
        '
        Me.btInforme.BackColor = System.Drawing.Color.Transparent
        Me.btInforme.BorderColor = System.Drawing.Color.White
        Me.btInforme.BorderWidth = 0.5!
        Me.btInforme.Dock = System.Windows.Forms.DockStyle.Top
        Me.btInforme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btInforme.ForeColor = System.Drawing.Color.Black
        Me.btInforme.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btInforme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btInforme.ImageKey = "txt.png"
        Me.btInforme.ImageList = Me.ImageList1
        Me.btInforme.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btInforme.Location = New System.Drawing.Point(0, 195)
        Me.btInforme.Name = "btInforme"
        Me.btInforme.Size = New System.Drawing.Size(129, 65)
        Me.btInforme.TabIndex = 1
        Me.btInforme.Text = "Programa General del Mes"
        Me.btInforme.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btInforme, "Ver Programa del Mes")
        Me.btInforme.UseVisualStyleBackColor = False
        '
        'btAsignaciones
        '
        Me.btAsignaciones.BackColor = System.Drawing.Color.Transparent
        Me.btAsignaciones.BorderColor = System.Drawing.Color.White
        Me.btAsignaciones.BorderWidth = 0.5!
        Me.btAsignaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.btAsignaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAsignaciones.ForeColor = System.Drawing.Color.Black
        Me.btAsignaciones.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btAsignaciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAsignaciones.ImageKey = "windows-7-identity-icon.png"
        Me.btAsignaciones.ImageList = Me.ImageList1
        Me.btAsignaciones.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btAsignaciones.Location = New System.Drawing.Point(0, 130)
        Me.btAsignaciones.Name = "btAsignaciones"
        Me.btAsignaciones.Size = New System.Drawing.Size(129, 65)
        Me.btAsignaciones.TabIndex = 2
        Me.btAsignaciones.Text = "Crear Asignaciones"
        Me.btAsignaciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btAsignaciones, resources.GetString("btAsignaciones.ToolTip"))
        Me.btAsignaciones.UseVisualStyleBackColor = False
        '
        'btEstudiantes
        '
        Me.btEstudiantes.BackColor = System.Drawing.Color.Transparent
        Me.btEstudiantes.BorderColor = System.Drawing.Color.White
        Me.btEstudiantes.BorderWidth = 0.5!
        Me.btEstudiantes.Dock = System.Windows.Forms.DockStyle.Top
        Me.btEstudiantes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btEstudiantes.ForeColor = System.Drawing.Color.Black
        Me.btEstudiantes.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btEstudiantes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btEstudiantes.ImageKey = "workgroup-icon.png"
        Me.btEstudiantes.ImageList = Me.ImageList1
        Me.btEstudiantes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btEstudiantes.Location = New System.Drawing.Point(0, 65)
        Me.btEstudiantes.Name = "btEstudiantes"
        Me.btEstudiantes.Size = New System.Drawing.Size(129, 65)
        Me.btEstudiantes.TabIndex = 11
        Me.btEstudiantes.Text = "Participantes"
        Me.btEstudiantes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btEstudiantes, "Mantenimiento de participantes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Le permite agregar o modificar la lis" & _
                "ta actual de los participantes " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en la reunión Vida y Ministerio")
        Me.btEstudiantes.UseVisualStyleBackColor = False
        '
        'btPrograma
        '
        Me.btPrograma.BackColor = System.Drawing.Color.Transparent
        Me.btPrograma.BorderColor = System.Drawing.Color.White
        Me.btPrograma.BorderWidth = 0.5!
        Me.btPrograma.Dock = System.Windows.Forms.DockStyle.Top
        Me.btPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPrograma.ForeColor = System.Drawing.Color.Black
        Me.btPrograma.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btPrograma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPrograma.ImageKey = "calendar.png"
        Me.btPrograma.ImageList = Me.ImageList1
        Me.btPrograma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btPrograma.Location = New System.Drawing.Point(0, 0)
        Me.btPrograma.Name = "btPrograma"
        Me.btPrograma.Size = New System.Drawing.Size(129, 65)
        Me.btPrograma.TabIndex = 1
        Me.btPrograma.Text = "Datos del Programa"
        Me.btPrograma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btPrograma, "Crear programa " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Se puede registrar manualmente el título, fuente" & _
                ", etc; pero ahora se puede importar. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Basta con bajar el archivo *.imp e i" & _
                "r a Programa y dar click en el botón Importar")
        Me.btPrograma.UseVisualStyleBackColor = False
        '
        'nav04_Utils
        '
        '
        'nav04_Utils.ClientArea
        '
        Me.nav04_Utils.ClientArea.BackColor = System.Drawing.Color.Silver
        Me.nav04_Utils.ClientArea.Controls.Add(Me.DormevanPanel3)
        Me.nav04_Utils.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nav04_Utils.ClientArea.Name = "ClientArea"
        Me.nav04_Utils.ClientArea.Size = New System.Drawing.Size(146, 264)
        Me.nav04_Utils.ClientArea.TabIndex = 0
        Me.nav04_Utils.LargeImage = Global.dormevan.LM.My.Resources.Resources.AlienAqua_avedesk_ico
        Me.nav04_Utils.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.nav04_Utils.Location = New System.Drawing.Point(1, 30)
        Me.nav04_Utils.Name = "nav04_Utils"
        Me.nav04_Utils.Size = New System.Drawing.Size(146, 264)
        Me.nav04_Utils.SmallImage = Global.dormevan.LM.My.Resources.Resources.AlienAqua_avedesk_ico
        Me.nav04_Utils.TabIndex = 9
        Me.nav04_Utils.Text = "Utilitarios"
        Me.ToolTip.SetToolTip(Me.nav04_Utils, "Utilitarios")
        '
        'DormevanPanel3
        '
        Me.DormevanPanel3.AutoScroll = True
        Me.DormevanPanel3.BackColor = System.Drawing.Color.Silver
        Me.DormevanPanel3.BackColor2 = System.Drawing.Color.Transparent
        Me.DormevanPanel3.BorderColor = System.Drawing.Color.Transparent
        Me.DormevanPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel3.BorderWidth = 0
        Me.DormevanPanel3.Controls.Add(Me.btBackUp2)
        Me.DormevanPanel3.Controls.Add(Me.btBackUp)
        Me.DormevanPanel3.Controls.Add(Me.btImportar)
        Me.DormevanPanel3.Controls.Add(Me.btNotes)
        Me.DormevanPanel3.Controls.Add(Me.btConfiguracion)
        Me.DormevanPanel3.CurveMode = melteLix.CornerCurveMode.None
        Me.DormevanPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DormevanPanel3.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel3.Location = New System.Drawing.Point(0, 0)
        Me.DormevanPanel3.Name = "DormevanPanel3"
        Me.DormevanPanel3.Size = New System.Drawing.Size(146, 264)
        Me.DormevanPanel3.TabIndex = 3
        '
        'btBackUp2
        '
        Me.btBackUp2.BackColor = System.Drawing.Color.Transparent
        Me.btBackUp2.BorderColor = System.Drawing.Color.White
        Me.btBackUp2.BorderWidth = 0.0!
        Me.btBackUp2.Dock = System.Windows.Forms.DockStyle.Top
        Me.btBackUp2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btBackUp2.ForeColor = System.Drawing.Color.Black
        Me.btBackUp2.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btBackUp2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBackUp2.ImageKey = "hdd-mount-icon.png"
        Me.btBackUp2.ImageList = Me.ImageList1
        Me.btBackUp2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btBackUp2.Location = New System.Drawing.Point(0, 260)
        Me.btBackUp2.Name = "btBackUp2"
        Me.btBackUp2.Size = New System.Drawing.Size(129, 65)
        Me.btBackUp2.TabIndex = 8
        Me.btBackUp2.Text = "Restaurar BackUp"
        Me.btBackUp2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btBackUp2, "Restaurar los datos del sistema desde un backUp")
        Me.btBackUp2.UseVisualStyleBackColor = False
        '
        'btBackUp
        '
        Me.btBackUp.BackColor = System.Drawing.Color.Transparent
        Me.btBackUp.BorderColor = System.Drawing.Color.White
        Me.btBackUp.BorderWidth = 0.0!
        Me.btBackUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.btBackUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btBackUp.ForeColor = System.Drawing.Color.Black
        Me.btBackUp.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btBackUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBackUp.ImageKey = "hdd-unmount-icon.png"
        Me.btBackUp.ImageList = Me.ImageList1
        Me.btBackUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btBackUp.Location = New System.Drawing.Point(0, 195)
        Me.btBackUp.Name = "btBackUp"
        Me.btBackUp.Size = New System.Drawing.Size(129, 65)
        Me.btBackUp.TabIndex = 7
        Me.btBackUp.Text = "Generar BackUp"
        Me.btBackUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btBackUp, "Generar un backUp de los datos del sistema")
        Me.btBackUp.UseVisualStyleBackColor = False
        '
        'btImportar
        '
        Me.btImportar.BackColor = System.Drawing.Color.Transparent
        Me.btImportar.BorderColor = System.Drawing.Color.White
        Me.btImportar.BorderWidth = 0.0!
        Me.btImportar.Dock = System.Windows.Forms.DockStyle.Top
        Me.btImportar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btImportar.ForeColor = System.Drawing.Color.Black
        Me.btImportar.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btImportar.ImageKey = "folder_DocumentsBW.png"
        Me.btImportar.ImageList = Me.ImageList1
        Me.btImportar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btImportar.Location = New System.Drawing.Point(0, 130)
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(129, 65)
        Me.btImportar.TabIndex = 6
        Me.btImportar.Text = "Importar Datos"
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btImportar, "Importar datos del programa de la escuela")
        Me.btImportar.UseVisualStyleBackColor = False
        '
        'btNotes
        '
        Me.btNotes.BackColor = System.Drawing.Color.Transparent
        Me.btNotes.BorderColor = System.Drawing.Color.White
        Me.btNotes.BorderWidth = 0.0!
        Me.btNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.btNotes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btNotes.ForeColor = System.Drawing.Color.Black
        Me.btNotes.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btNotes.ImageKey = "kate-icon.png"
        Me.btNotes.ImageList = Me.ImageList1
        Me.btNotes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btNotes.Location = New System.Drawing.Point(0, 65)
        Me.btNotes.Name = "btNotes"
        Me.btNotes.Size = New System.Drawing.Size(129, 65)
        Me.btNotes.TabIndex = 9
        Me.btNotes.Text = "Notas"
        Me.btNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btNotes, "Notas del sistema para recordatorios")
        Me.btNotes.UseVisualStyleBackColor = False
        '
        'btConfiguracion
        '
        Me.btConfiguracion.BackColor = System.Drawing.Color.Transparent
        Me.btConfiguracion.BorderColor = System.Drawing.Color.White
        Me.btConfiguracion.BorderWidth = 0.0!
        Me.btConfiguracion.Dock = System.Windows.Forms.DockStyle.Top
        Me.btConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btConfiguracion.ForeColor = System.Drawing.Color.Black
        Me.btConfiguracion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btConfiguracion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btConfiguracion.ImageKey = "exe-icon_2.png"
        Me.btConfiguracion.ImageList = Me.ImageList1
        Me.btConfiguracion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btConfiguracion.Location = New System.Drawing.Point(0, 0)
        Me.btConfiguracion.Name = "btConfiguracion"
        Me.btConfiguracion.Size = New System.Drawing.Size(129, 65)
        Me.btConfiguracion.TabIndex = 5
        Me.btConfiguracion.Text = "Configuracion del Sistema"
        Me.btConfiguracion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btConfiguracion, resources.GetString("btConfiguracion.ToolTip"))
        Me.btConfiguracion.UseVisualStyleBackColor = False
        '
        'nav03_Reports
        '
        '
        'nav03_Reports.ClientArea
        '
        Me.nav03_Reports.ClientArea.Controls.Add(Me.DormevanPanel1)
        Me.nav03_Reports.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nav03_Reports.ClientArea.Name = "ClientArea"
        Me.nav03_Reports.ClientArea.Size = New System.Drawing.Size(146, 264)
        Me.nav03_Reports.ClientArea.TabIndex = 0
        Me.nav03_Reports.LargeImage = Global.dormevan.LM.My.Resources.Resources.My_Computer
        Me.nav03_Reports.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.nav03_Reports.Location = New System.Drawing.Point(1, 30)
        Me.nav03_Reports.Name = "nav03_Reports"
        Me.nav03_Reports.Size = New System.Drawing.Size(146, 264)
        Me.nav03_Reports.SmallImage = Global.dormevan.LM.My.Resources.Resources.My_Computer
        Me.nav03_Reports.TabIndex = 7
        Me.nav03_Reports.Text = "Reportes"
        Me.ToolTip.SetToolTip(Me.nav03_Reports, "Reportes varios")
        '
        'DormevanPanel1
        '
        Me.DormevanPanel1.AutoScroll = True
        Me.DormevanPanel1.BackColor = System.Drawing.Color.Silver
        Me.DormevanPanel1.BackColor2 = System.Drawing.Color.Transparent
        Me.DormevanPanel1.BorderColor = System.Drawing.Color.Transparent
        Me.DormevanPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel1.BorderWidth = 0
        Me.DormevanPanel1.Controls.Add(Me.btEstEscuela)
        Me.DormevanPanel1.Controls.Add(Me.btAspectos)
        Me.DormevanPanel1.Controls.Add(Me.btTabla)
        Me.DormevanPanel1.Controls.Add(Me.btResults)
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.None
        Me.DormevanPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel1.Location = New System.Drawing.Point(0, 0)
        Me.DormevanPanel1.Name = "DormevanPanel1"
        Me.DormevanPanel1.Size = New System.Drawing.Size(146, 264)
        Me.DormevanPanel1.TabIndex = 20
        '
        'btEstEscuela
        '
        Me.btEstEscuela.BackColor = System.Drawing.Color.Transparent
        Me.btEstEscuela.BorderColor = System.Drawing.Color.White
        Me.btEstEscuela.BorderWidth = 0.5!
        Me.btEstEscuela.Dock = System.Windows.Forms.DockStyle.Top
        Me.btEstEscuela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btEstEscuela.ForeColor = System.Drawing.Color.Black
        Me.btEstEscuela.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btEstEscuela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btEstEscuela.ImageKey = "Document.ico"
        Me.btEstEscuela.ImageList = Me.ImageList1
        Me.btEstEscuela.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btEstEscuela.Location = New System.Drawing.Point(0, 195)
        Me.btEstEscuela.Name = "btEstEscuela"
        Me.btEstEscuela.Size = New System.Drawing.Size(146, 65)
        Me.btEstEscuela.TabIndex = 5
        Me.btEstEscuela.Text = "Estadística de la Escuela"
        Me.btEstEscuela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btEstEscuela, "Muestra las estadistica de asignacion de los" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aspectos de oratoria")
        Me.btEstEscuela.UseVisualStyleBackColor = False
        '
        'btAspectos
        '
        Me.btAspectos.BackColor = System.Drawing.Color.Transparent
        Me.btAspectos.BorderColor = System.Drawing.Color.White
        Me.btAspectos.BorderWidth = 0.5!
        Me.btAspectos.Dock = System.Windows.Forms.DockStyle.Top
        Me.btAspectos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAspectos.ForeColor = System.Drawing.Color.Black
        Me.btAspectos.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btAspectos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAspectos.ImageKey = "rich_text_format.png"
        Me.btAspectos.ImageList = Me.ImageList1
        Me.btAspectos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btAspectos.Location = New System.Drawing.Point(0, 130)
        Me.btAspectos.Name = "btAspectos"
        Me.btAspectos.Size = New System.Drawing.Size(146, 65)
        Me.btAspectos.TabIndex = 4
        Me.btAspectos.Text = "Estadística de Aspectos"
        Me.btAspectos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btAspectos, "Muestra las estadistica de asignacion de los" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aspectos de oratoria")
        Me.btAspectos.UseVisualStyleBackColor = False
        '
        'btTabla
        '
        Me.btTabla.BackColor = System.Drawing.Color.Transparent
        Me.btTabla.BorderColor = System.Drawing.Color.White
        Me.btTabla.BorderWidth = 0.5!
        Me.btTabla.Dock = System.Windows.Forms.DockStyle.Top
        Me.btTabla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btTabla.ForeColor = System.Drawing.Color.Black
        Me.btTabla.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btTabla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTabla.ImageKey = "chart.png"
        Me.btTabla.ImageList = Me.ImageList1
        Me.btTabla.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btTabla.Location = New System.Drawing.Point(0, 65)
        Me.btTabla.Name = "btTabla"
        Me.btTabla.Size = New System.Drawing.Size(146, 65)
        Me.btTabla.TabIndex = 3
        Me.btTabla.Text = "Tabla de Asignaciones"
        Me.btTabla.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btTabla, "Tabla de Asignaciones." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Es la tabla que muchos de nosotros usábamos a" & _
                "l principio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "donde se muestra la lista de matriculados, las partes" & _
                " que han dado y" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hace cuánto tiempo no tienen asignacion.")
        Me.btTabla.UseVisualStyleBackColor = False
        '
        'btResults
        '
        Me.btResults.BackColor = System.Drawing.Color.Transparent
        Me.btResults.BorderColor = System.Drawing.Color.White
        Me.btResults.BorderWidth = 0.5!
        Me.btResults.Dock = System.Windows.Forms.DockStyle.Top
        Me.btResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btResults.ForeColor = System.Drawing.Color.Black
        Me.btResults.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.btResults.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btResults.ImageKey = "folder.png"
        Me.btResults.ImageList = Me.ImageList1
        Me.btResults.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btResults.Location = New System.Drawing.Point(0, 0)
        Me.btResults.Name = "btResults"
        Me.btResults.Size = New System.Drawing.Size(146, 65)
        Me.btResults.TabIndex = 2
        Me.btResults.Text = "Resultados del Mes"
        Me.btResults.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btResults, "Ver Resultados del Mes")
        Me.btResults.UseVisualStyleBackColor = False
        '
        'paTools
        '
        Me.paTools.Controls.Add(Me.navigator)
        Me.paTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.paTools.Location = New System.Drawing.Point(0, 0)
        Me.paTools.Name = "paTools"
        Me.paTools.Size = New System.Drawing.Size(148, 587)
        Me.paTools.TabIndex = 17
        '
        'navigator
        '
        Me.navigator.ActiveBand = Me.nav01_Generar
        Me.navigator.BackgroundImage = Global.dormevan.LM.My.Resources.Resources.comp010
        Me.navigator.ButtonHeight = 50
        Me.navigator.Controls.Add(Me.nav01_Generar)
        Me.navigator.Controls.Add(Me.nav02_Calif)
        Me.navigator.Controls.Add(Me.nav04_Utils)
        Me.navigator.Controls.Add(Me.nav03_Reports)
        Me.navigator.Controls.Add(Me.nav05_Cerrar)
        Me.navigator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navigator.ForeColor = System.Drawing.Color.Orange
        Me.navigator.HeaderHeight = 30
        Me.navigator.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.navigator.Location = New System.Drawing.Point(0, 0)
        Me.navigator.MinimizedButtonWidth = 50
        Me.navigator.MinimizedPanelHeight = 35
        Me.navigator.Name = "navigator"
        Me.navigator.ShowCollapseButton = False
        Me.navigator.ShowMinimizeButton = False
        Me.navigator.ShowMoreOptionsButton = False
        Me.navigator.Size = New System.Drawing.Size(148, 587)
        Me.navigator.TabIndex = 13
        Me.navigator.VisibleLargeButtons = 5
        '
        'nav05_Cerrar
        '
        '
        'nav05_Cerrar.ClientArea
        '
        Me.nav05_Cerrar.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nav05_Cerrar.ClientArea.Name = "ClientArea"
        Me.nav05_Cerrar.ClientArea.Size = New System.Drawing.Size(146, 264)
        Me.nav05_Cerrar.ClientArea.TabIndex = 0
        Me.nav05_Cerrar.LargeImage = Global.dormevan.LM.My.Resources.Resources.close
        Me.nav05_Cerrar.LayoutStyle = dormevan.NavigationBar.NaviLayoutStyle.ImageAndText
        Me.nav05_Cerrar.Location = New System.Drawing.Point(1, 30)
        Me.nav05_Cerrar.Name = "nav05_Cerrar"
        Me.nav05_Cerrar.Size = New System.Drawing.Size(146, 264)
        Me.nav05_Cerrar.SmallImage = Global.dormevan.LM.My.Resources.Resources.close
        Me.nav05_Cerrar.TabIndex = 21
        Me.nav05_Cerrar.Text = "Cerrar"
        '
        'DormevanCollapsibleSplitter1
        '
        Me.DormevanCollapsibleSplitter1.AnimationDelay = 20
        Me.DormevanCollapsibleSplitter1.AnimationStep = 20
        Me.DormevanCollapsibleSplitter1.BackColor = System.Drawing.Color.White
        Me.DormevanCollapsibleSplitter1.BorderStyle3D = System.Windows.Forms.Border3DStyle.Flat
        Me.DormevanCollapsibleSplitter1.ControlToHide = Me.paTools
        Me.DormevanCollapsibleSplitter1.ExpandParentForm = False
        Me.DormevanCollapsibleSplitter1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DormevanCollapsibleSplitter1.Location = New System.Drawing.Point(148, 0)
        Me.DormevanCollapsibleSplitter1.Name = "DormevanCollapsibleSplitter1"
        Me.DormevanCollapsibleSplitter1.TabIndex = 18
        Me.DormevanCollapsibleSplitter1.TabStop = False
        Me.DormevanCollapsibleSplitter1.UseAnimations = False
        Me.DormevanCollapsibleSplitter1.VisualStyle = melteLix.VisualStyles.XP
        '
        'savefile
        '
        Me.savefile.DefaultExt = "bak"
        Me.savefile.Title = "Guardar Respaldo"
        '
        'openfile
        '
        Me.openfile.DefaultExt = "bak"
        Me.openfile.Title = "Recuperar de Respaldo"
        '
        'DormevanOfficeMenus1
        '
        Me.DormevanOfficeMenus1.ImageList = Nothing
        '
        'DormevanMdiClientColor1
        '
        Me.DormevanMdiClientColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanMdiClientColor1.Image = Nothing
        Me.DormevanMdiClientColor1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.DormevanMdiClientColor1.ParentForm = Me
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'MenuItem8
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.MenuItem8, -1)
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "-"
        '
        'mnuActualizar
        '
        Me.DormevanMenuProvider1.SetImageIndex(Me.mnuActualizar, -1)
        Me.mnuActualizar.Index = 0
        Me.mnuActualizar.Text = "Forzar actualización"
        '
        'MDITS2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1087, 587)
        Me.Controls.Add(Me.DormevanCollapsibleSplitter1)
        Me.Controls.Add(Me.paTools)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu
        Me.Name = "MDITS2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asistente de la reunión Vida y Ministerio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.nav02_Calif.ClientArea.ResumeLayout(False)
        Me.nav02_Calif.ResumeLayout(False)
        Me.DormevanPanel2.ResumeLayout(False)
        Me.nav01_Generar.ClientArea.ResumeLayout(False)
        Me.nav01_Generar.ResumeLayout(False)
        Me.paTool.ResumeLayout(False)
        Me.nav04_Utils.ClientArea.ResumeLayout(False)
        Me.nav04_Utils.ResumeLayout(False)
        Me.DormevanPanel3.ResumeLayout(False)
        Me.nav03_Reports.ClientArea.ResumeLayout(False)
        Me.nav03_Reports.ResumeLayout(False)
        Me.DormevanPanel1.ResumeLayout(False)
        Me.paTools.ResumeLayout(False)
        CType(Me.navigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navigator.ResumeLayout(False)
        Me.nav05_Cerrar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
