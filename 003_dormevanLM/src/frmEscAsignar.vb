' Sets up a form that either assigns parts or rates assignments, depending on the eType passed to
' the constructor. The constructor picks the caption, shows or hides buttons for that mode and
' decides whether the left split panel is collapsed. It then adjusts the date control, applies
' touch and sound handling, and calls Load last. Each resize re-runs CenterPanels, which lays out
' paValues and, in rating mode, paAOs and paCalificar around it. The XML elements and Boolean
' flags hold the form's working data and edit state.
Imports dormevan.Library

Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Because of On Error Resume Next, an error while disposing components is ignored and
        ' MyBase.Dispose still runs.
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

    Private bAutomatic As Boolean = False
    Private frmT As frmTabla
    Private bAdd As Boolean = False

    ''' <summary>
    ''' Set once in the constructor; CenterPanels reads it to choose the layout.
    ''' </summary>
    Private pTipo As eType
    Private XML_Datos, XML_Datos_Pro, xmlAspectos, xmlMarcos, XML_TMP As Xml.XmlElement
    Private bSaved As Boolean = True
    Private bAllSaved As Boolean = True
    Private bCalif As Boolean = False
    Private bInit As Boolean = True
    Private bAOChanged As Boolean = False

    Private bNuevo As Boolean = False
    Private sIdPro As String = Nothing
    Private sIdDisPro As String = Nothing
    Private sIdSexo As String = Nothing
    Private bAyudante As Boolean = False
    Private ItemP, ItemA As ListViewItem

    Public Sub New(Optional ByVal Tipo As eType = eType.eAsignar)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        pTipo = Tipo
        ' Any value other than eAsignar means rating mode: the automatic, print, delete and table
        ' buttons are hidden and the rating-view button is shown.
        If Tipo <> eType.eAsignar Then
            Me.Text = "Calificar Asignaciones"

            Me.btAutomatic.Visible = False
            Me.btVerCalificar.Visible = True

            Me.btImprimir.Visible = False
            Me.btBorrar.Visible = False
            Me.btTable.Visible = False
            ' In rating mode the left split panel stays open only when bTouchScreen is True.
            If Not bTouchScreen Then
                Me.SplitContainer1.Panel1Collapsed = True
                Me.btHide.Visible = False
            End If
        Else
            Me.btVerCalificar.Visible = False
            Me.Text = "Asignar Partes"
            ' In assigning mode the left panel is always collapsed, whatever bTouchScreen holds.
            Me.SplitContainer1.Panel1Collapsed = True
            Me.btHide.Visible = False
        End If
        AjustaControlFecha()

        TouchAjust(Me)
        AddSoundEvent(Me)
        ' Load runs after the mode, caption, visibility and control adjustments are already in
        ' place.
        Load()

    End Sub
    Private Sub CenterPanels()
        Try
            ' Half the form width minus the whole panel width, so the panel's right edge lands at
            ' the centre; for example, width 800 and panel width 300 give 100.
            Dim iLeft As Integer = Me.Width / 2 - Me.paValues.Width
            If pTipo = eType.eAsignar Then
                ' In assigning mode the panel is centred both ways; for example, width 800 and
                ' panel width 300 give Left 250.
                Me.paValues.Top = Me.Height / 2 - Me.paValues.Height / 2
                Me.paValues.Left = Me.Width / 2 - Me.paValues.Width / 2
            Else
                ' In rating mode paValues is pinned 10 px from the top, and its Left is clamped to
                ' at least 10.
                Me.paValues.Top = 10
                If iLeft < 10 Then
                    Me.paValues.Left = 10
                Else
                    Me.paValues.Left = iLeft
                End If
                Me.paAOs.Top = Me.paValues.Top
                ' paAOs sits 2 px to the right of paValues and stretches to 20 px short of the
                ' form's right edge.
                Me.paAOs.Left = Me.paValues.Left + 2 + Me.paValues.Width
                Me.paAOs.Width = Me.Width - (Me.paAOs.Left + 20)
                Me.paCalificar.Left = Me.paValues.Left
                ' paCalificar goes directly below paValues, with a 2 px gap.
                Me.paCalificar.Top = Me.paValues.Top + Me.paValues.Height + 2
            End If
            ReleaseMemmory()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every resize recomputes the panel layout.
    ''' </summary>
    Private Sub frmEscAsignar3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        CenterPanels()
    End Sub


    Private XML_Datos_Det As Xml.XmlElement

    Private xmlAspectoEst, xmlMarcoEst As Xml.XmlElement
    ''' <summary>
    ''' Element names for the assignment, program and aspect-detail XML nodes.
    ''' </summary>
    Private Const NODO As String = "ASIGNACIONES"
    Private Const NODO_Hijo As String = "ASIGNACION"
    Private Const NODO_Pro As String = "PROGRAMAS"
    Private Const NODO_Hijo_Pro As String = "PROGRAMA"
    Private Const NODO_Det As String = "ASPECTO_DETALLE"
    Private Const NODO_Hijo_Det As String = "DETALLE"
    Private oSW As New Stopwatch
    ''' <summary>
    ''' The thread is built with ShowTime as its entry point; this code only constructs it.
    ''' </summary>
    Private th As New Threading.Thread(AddressOf ShowTime)
    Private bOneDirection As Boolean = False
End Class
