' Provides a Windows Forms form that works in one of two modes fixed at construction: assigning
' parts or grading assignments. The constructor stores the mode and shows or hides buttons to
' match it. It then runs touch and sound setup and calls Load. Every resize lays out the panels
' again through CenterPanels, which reads the stored mode. In assignment mode only paValues moves;
' in grading mode paAOs and paCalificar are placed around it.
Imports System.Xml
Imports System.ComponentModel
Imports dormevan.Library

Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region " Constantes "


#End Region

#Region " Variables Locales "

    Dim bAutomatic As Boolean = False
    Dim frmT As frmTabla
    Dim bAdd As Boolean = False
    ''' <summary>
    ''' Set once in the constructor; CenterPanels reads it on every resize to pick the layout.
    ''' </summary>
    Dim pTipo As eType
    Dim XML_Datos As XmlElement
    Dim XML_Datos_Pro As XmlElement
    Dim xmlAspectos As XmlElement
    Dim xmlMarcos As XmlElement
    Dim XML_TMP As XmlElement
    Dim bSaved As Boolean = True
    Dim bAllSaved As Boolean = True
    Dim bCalif As Boolean = False
    Dim bInit As Boolean = True
    Dim bAOChanged As Boolean = False
    Dim bNuevo As Boolean = False
    Dim sIdPro As String = Nothing
    Dim sIdDisPro As String = Nothing
    Dim sIdSexo As String = Nothing
    Dim bAyudante As Boolean = False

    Dim ItemP, ItemA As ListViewItem
    Private Const NODO As String = "ASIGNACIONES"
    Private Const NODO_Hijo As String = "ASIGNACION"
    Private Const NODO_Pro As String = "PROGRAMAS"
    Private Const NODO_Hijo_Pro As String = "PROGRAMA"
    Private Const NODO_Det As String = "ASPECTO_DETALLE"
    Private Const NODO_Hijo_Det As String = "DETALLE"

    Dim xmlAspectoEst, xmlMarcoEst As XmlElement
    Dim XML_Datos_Det As XmlElement
    Dim oSW As New Stopwatch
    ''' <summary>
    ''' Creating the thread only binds it to ShowTime; nothing runs until it is started.
    ''' </summary>
    Dim th As New System.Threading.Thread(AddressOf ShowTime)

#End Region

#Region " Enumeraciones "

    Public Enum eType
        eAsignar
        eCalificar
    End Enum

#End Region

#Region " Interface "

    ''' <summary>
    ''' Tipo defaults to eAsignar. That mode hides only btVerCalificar, while grading mode hides the
    ''' automatic, print, delete and table buttons.
    ''' </summary>
    Public Sub New(Optional ByVal Tipo As eType = eType.eAsignar)
        MyBase.New()
        InitializeComponent()
        pTipo = Tipo
        If Tipo = eType.eAsignar Then
            Me.btVerCalificar.Visible = False
            Me.Text = "Asignar Partes"
        Else
            Me.btAutomatic.Visible = False
            Me.btVerCalificar.Visible = True
            Me.btImprimir.Visible = False
            Me.btBorrar.Visible = False
            Me.btTable.Visible = False
            Me.Text = "Calificar Asignaciones"
        End If
        ' Both helpers receive the form after InitializeComponent, so the designer controls
        ' already exist when they run.
        TouchAjust(Me)
        AddSoundEvent(Me)
        Me.Load()
    End Sub

    Private Sub CenterPanels()
        ' Any exception, including one from ReleaseMemmory, is discarded, and the panels keep
        ' their previous position.
        Try
            ' VB "/" yields a Double, and assigning it to an Integer rounds the result. Example:
            ' Width 500 with paValues.Width 300 gives 250 - 300 = -50, which grading mode clamps
            ' to 10.
            Dim W As Integer = (Me.Width / 2) - paValues.Width

            If pTipo = eType.eAsignar Then
                ' Centres paValues on both axes. Example: Height 600 with a panel height of 200
                ' gives Top 200.
                Me.paValues.Top = (Me.Height / 2) - (Me.paValues.Height / 2)
                Me.paValues.Left = (Me.Width / 2) - (Me.paValues.Width / 2)
            Else
                Me.paValues.Top = 10
                If W < 10 Then W = 10
                Me.paValues.Left = W

                ' paAOs sits right of paValues with a 2-pixel gap and stretches to 20 pixels short
                ' of the form's right edge. Example: Left 100, Width 300 and form Width 1000 give
                ' Left 402 and Width 578.
                Me.paAOs.Top = Me.paValues.Top
                Me.paAOs.Left = (Me.paValues.Left + 2) + Me.paValues.Width
                Me.paAOs.Width = Me.Width - (Me.paAOs.Left + 20)

                Me.paCalificar.Left = Me.paValues.Left
                ' paCalificar is stacked directly under paValues with a 2-pixel gap, sharing its
                ' left edge.
                Me.paCalificar.Top = (Me.paValues.Top + Me.paValues.Height) + 2
            End If

            ' Runs after every layout pass in both modes.
            Call ReleaseMemmory()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Eventos del Formulario "

    Private Sub frmEscAsignar3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        CenterPanels()
    End Sub

#End Region

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Errors here are skipped, so MyBase.Dispose still runs even if disposing the components
        ' fails.
        On Error Resume Next
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As System.Windows.Forms.GroupBox
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Titulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fuente As System.Windows.Forms.ColumnHeader
    Friend WithEvents SexoEst As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents Estudiante As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Aspecto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Marco As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudante As System.Windows.Forms.ColumnHeader

#End Region

End Class
