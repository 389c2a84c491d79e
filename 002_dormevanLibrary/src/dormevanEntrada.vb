' A user control that shows one entry built from two XML elements: a part and its assignment.
' Assigning either property stores the element and fills the labels from its attributes.
' AjustaEntrada grows the control until its inner panel no longer scrolls. It then hooks Click and
' DoubleClick on the control and every nested control, so a click anywhere raises Parte_Click or
' Parte_DblClick with this control as the argument. Errors during loading are swallowed, so the
' labels keep their earlier text.
Imports System.Xml
Partial Public Class dormevanEntrada

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private _xmlParte As XmlElement = Nothing
    Private _xmlAsignacion As XmlElement = Nothing

    Public Property xmlParte() As XmlElement
        Get
            Return _xmlParte
        End Get
        Set(ByVal Value As XmlElement)
            ' A Nothing value is ignored, so the previous element stays and no reload happens.
            If Not Value Is Nothing Then
                _xmlParte = Value
                CargaParte()
            End If
        End Set
    End Property

    Public Property xmlAsignacion() As XmlElement
        Get
            Return _xmlAsignacion
        End Get
        Set(ByVal Value As XmlElement)
            If Not Value Is Nothing Then
                _xmlAsignacion = Value
                CargaAsignacion()
            End If
        End Set
    End Property

    Public ReadOnly Property IdParte() As Integer
        Get
            ' This throws if xmlParte is still Nothing or its ID attribute cannot be converted by
            ' CInt.
            Return CInt(xmlParte.GetAttribute("ID"))
        End Get
    End Property

    Public ReadOnly Property IdAsignacion() As Integer
        Get
            Return CInt(xmlAsignacion.GetAttribute("ID"))
        End Get
    End Property

    Private _Selected As Boolean = False
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal Value As Boolean)
            _Selected = Value
            ' Orange marks the selected entry and Gainsboro marks every other entry.
            If Value Then
                DormevanShape1.BorderOptions.BorderColor = Color.Orange
            Else
                DormevanShape1.BorderOptions.BorderColor = Color.Gainsboro
            End If
        End Set
    End Property

    Private Sub CargaParte()
        Try
            Dim Comentario As String
            Dim Fuente As String
            Comentario = xmlParte.GetAttribute("TITULO")
            Fuente = xmlParte.GetAttribute("FUENTE")

            Comentario = Comentario.Trim()
            Fuente = Fuente.Trim()

            lblParte.Text = LoadDiscType(xmlParte.GetAttribute("ID_DIS"), True)
            ' In VB, String = Nothing is true for empty text, so this tests for non-blank values
            ' after trimming. For example, TITULO " Intro " with a blank FUENTE shows just
            ' "Intro".
            If Not Comentario = Nothing And Not Fuente = Nothing Then
                lblDetalle.Text = Comentario & Chr(10) & Fuente
            ElseIf Not Comentario = Nothing Then
                lblDetalle.Text = Comentario
            Else
                lblDetalle.Text = Fuente
            End If

            ReleaseMemmory()
            ReleaseMemmory()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CargaAsignacion()
        Try
            ' When a helper ID is present, the labels show the student on one line and the helper
            ' on the next.
            If Not xmlAsignacion.GetAttribute("ID_AYU") = Nothing Then
                lblAsignados.Text = LoadStudent(xmlAsignacion.GetAttribute("ID_EST"), True) & Chr(10) & LoadStudent(xmlAsignacion.GetAttribute("ID_AYU"), True)
            Else
                lblAsignados.Text = LoadStudent(xmlAsignacion.GetAttribute("ID_EST"), True)
            End If

            ReleaseMemmory()
            ReleaseMemmory()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub AjustaEntrada()
        Try
            ' Height starts small and grows in steps of 25. If the scroll bar disappears at 60,
            ' the heights go 10, 35, 60.
            Me.Height = 10
            While DormevanXPanderList1.VerticalScroll.Visible
                ReleaseMemmory()
                Me.Height = Me.Height + 25
            End While
            ' Each call attaches another set of handlers, so each click raises its event once for
            ' every call made.
            AddEvent(Me)
            ReleaseMemmory()
        Catch ex As Exception
        End Try
    End Sub

    Public Event XmlChanged()
    Public Event Parte_DblClick(ByVal Parte As dormevanEntrada)
    Public Event Parte_Click(ByVal Parte As dormevanEntrada)

    Private Sub ParteDblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Parte_DblClick(Me)
    End Sub

    Private Sub ParteClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Parte_Click(Me)
    End Sub

    Private Sub AddEvent(ByVal ctl As Windows.Forms.Control)
        Try
            AddHandler ctl.DoubleClick, AddressOf ParteDblClick
            AddHandler ctl.Click, AddressOf ParteClick
            ' Recursion reaches nested controls, such as the labels inside DormevanXPanderList1.
            For Each child As Windows.Forms.Control In ctl.Controls
                AddEvent(child)
                ReleaseMemmory()
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
