' Declares the main application window as a Windows Forms form whose controls are held in designer
' fields. These include a MainMenu tree of MenuItem entries, many dormevanButton buttons, a
' NaviBar with NaviBand members, panels, file open and save dialogs, and tooltip and help
' providers. Construction follows a fixed order: InitializeComponent creates the controls, the
' finished form is passed to AddSoundEvent, and LoadData is called last. A few private fields hold
' per-form state, including two XML documents created up front and a flag that starts out True.
' Dispose releases the designer's component container only on an explicit dispose, then hands off
' to the base form.
Imports dormevan.Library

Partial Public Class MDITS2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Container for designer-owned components. Dispose checks it for Nothing before disposing it,
    ''' so a form that never fills it still closes without error.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control sits in a Friend WithEvents field. Any method bound with a Handles clause is
    ''' attached to whatever instance the field holds, so reassigning a field moves those handlers
    ''' to the new instance.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConfiguracion As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSalir As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantEst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantDis As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantAsp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantMar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantCat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantEsta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrograma As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeguimiento As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAsgAnt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAsgActual As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfPro As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInf As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListEst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListAsp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListAsps As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListEstGrupo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListTabla As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRespaldar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecuperar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVentanas As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantGrupo As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Button fields use the library's dormevanButton type rather than the standard Button, so
    ''' their events and properties come from that type.
    ''' </summary>
    Friend WithEvents btConfiguracion As melteLix.dormevanButton
    Friend WithEvents btInforme As melteLix.dormevanButton
    Friend WithEvents btSeguimiento As melteLix.dormevanButton
    Friend WithEvents btAsignaciones As melteLix.dormevanButton
    Friend WithEvents btPrograma As melteLix.dormevanButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEstEstudiante As System.Windows.Forms.MenuItem
    Friend WithEvents btTabla As melteLix.dormevanButton
    Friend WithEvents mnuAsignaciones As System.Windows.Forms.MenuItem
    Friend WithEvents btAsignacion As melteLix.dormevanButton
    Friend WithEvents mnuRegistros As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInicializar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBorrarMes As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcerca As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEstats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResultado As System.Windows.Forms.MenuItem
    Friend WithEvents btResults As melteLix.dormevanButton
    Friend WithEvents mnuEstadistics As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEstadisticas As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEstEscuela As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEntrega As System.Windows.Forms.MenuItem
    Friend WithEvents btEntrega As melteLix.dormevanButton
    Friend WithEvents btCalificar As melteLix.dormevanButton
    Friend WithEvents savefile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents openfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DormevanMenuProvider1 As melteLix.dormevanMenuProvider
    Friend WithEvents mnuControlAO As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotas As System.Windows.Forms.MenuItem
    Friend WithEvents DormevanMdiClientColor1 As melteLix.dormevanMdiClientColor
    Friend WithEvents DormevanOfficeMenus1 As melteLix.dormevanOfficeMenus
    Friend WithEvents mnuAOFuera As System.Windows.Forms.MenuItem
    Friend WithEvents btPrintCalif As melteLix.dormevanButton
    Friend WithEvents mnuWWW As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Navigation bar whose bands are declared as separate NaviBand fields below. Each band is
    ''' reachable by its own field from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents navigator As dormevan.NavigationBar.NaviBar
    Friend WithEvents nav03_Reports As dormevan.NavigationBar.NaviBand
    Friend WithEvents nav02_Calif As dormevan.NavigationBar.NaviBand
    Friend WithEvents nav01_Generar As dormevan.NavigationBar.NaviBand
    Friend WithEvents nav04_Utils As dormevan.NavigationBar.NaviBand
    Friend WithEvents DormevanCollapsibleSplitter1 As melteLix.dormevanCollapsibleSplitter
    Friend WithEvents paTools As System.Windows.Forms.Panel
    Friend WithEvents paTool As melteLix.dormevanPanel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents DormevanPanel2 As melteLix.dormevanPanel
    Friend WithEvents DormevanPanel1 As melteLix.dormevanPanel
    Friend WithEvents DormevanPanel3 As melteLix.dormevanPanel
    Friend WithEvents nav05_Cerrar As dormevan.NavigationBar.NaviBand
    Friend WithEvents btImportar As melteLix.dormevanButton
    Friend WithEvents btBackUp As melteLix.dormevanButton
    Friend WithEvents btBackUp2 As melteLix.dormevanButton
    Friend WithEvents btNotes As melteLix.dormevanButton
    Friend WithEvents btAspectos As melteLix.dormevanButton
    Friend WithEvents btEstEscuela As melteLix.dormevanButton
    Friend WithEvents mnuAyuda As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents btEstudiantes As melteLix.dormevanButton
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWizard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAyudante As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOnLine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCleanOldData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVersion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuActualizar As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTipoNota As System.Windows.Forms.MenuItem

#End Region

    ''' <summary>
    ''' Field initializers run right after MyBase.New and before InitializeComponent. This name is
    ''' therefore already set when the controls are built and when LoadData runs.
    ''' </summary>
    Private sBackUpName As String = "TSABACKUP"
    ''' <summary>
    ''' Assigned by its initializer at the same point as the backup name, ahead of every statement
    ''' after MyBase.New.
    ''' </summary>
    Private noPass As String = "CHANGE_ME_PASSWORD"
    ''' <summary>
    ''' Starts True for each new form instance, and nothing in the constructor changes it before
    ''' LoadData is called.
    ''' </summary>
    Private bInit As Boolean = True
    ''' <summary>
    ''' Left Nothing at construction, unlike the two XmlDocument fields below. Code that reads it
    ''' must assign it first or check for Nothing.
    ''' </summary>
    Private xmlVersion As System.Xml.XmlElement
    ''' <summary>
    ''' Both documents are created empty by their As New initializers, so they exist, with no
    ''' content, before the constructor body goes on to LoadData.
    ''' </summary>
    Private xmlNuevaVersion As New System.Xml.XmlDocument
    Private xmlConfig As New System.Xml.XmlDocument

    Public Sub New()

        ' The base Form constructor runs first. VB then runs the field initializers above before
        ' InitializeComponent.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddSoundEvent(Me)
        ' Runs last, after the controls exist and the form has been handed to AddSoundEvent, so it
        ' can rely on both.
        LoadData()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' True only when called through Dispose rather than from a finalizer. The component
        ' container is released only in that case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called on both paths so the base Form always gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
