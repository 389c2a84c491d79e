' A clickable on/off toggle: a click on it or any child control flips the state, paints paCheck
' gray briefly, then green when active or white and silver when inactive, and raises
' ActiveChanged. Setting Active from code repaints the same way but raises no event.
Imports System.Windows.Forms

Public Class dormevanOnOff

    Public Delegate Sub ActiveChangedEventHandler(ByVal Active As Boolean)
    Private _Active As Boolean = False
    Public Event ActiveChanged As ActiveChangedEventHandler
    Public Property Active() As Boolean
        Get
            Return _Active
        End Get
        Set(ByVal value As Boolean)
            _Active = value
            SetActive()
        End Set
    End Property
    ''' <summary>
    ''' Handlers are attached only once, at Load, so child controls added afterwards do not toggle
    ''' on click.
    ''' </summary>
    Private Sub dormevanOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddEvent(Me)

    End Sub

    Private Sub InClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If _Active Then
            _Active = False
        Else
            _Active = True
        End If
        SetActive()
        RaiseEvent ActiveChanged(_Active)
    End Sub
    ''' <summary>
    ''' Transition defaults to True, so each repaint first shows the gray Changing colors, refreshed
    ''' at once, before the final ones.
    ''' </summary>
    Private Sub SetActive(Optional ByVal Transition As Boolean = True)
        Try

            If Transition Then
                Changing()
            End If
            If _Active Then
                paCheck.BackColor = Color.LightGreen
                paCheck.BackColor2 = Color.DarkGreen
                paCheck.BorderColor = Color.Green
            Else
                paCheck.BackColor = Color.White
                paCheck.BackColor2 = Color.Silver
                paCheck.BorderColor = Color.Silver
            End If
            paCheck.Refresh()
            Funciones.ReleaseMemmory()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Changing()
        Try
            paCheck.BackColor = Color.LightGray
            paCheck.BackColor2 = Color.Gray
            paCheck.BorderColor = Color.Gray

            paCheck.Refresh()
            Funciones.ReleaseMemmory()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Recursively subscribes InClick to this control and every descendant, so a click anywhere
    ''' inside toggles once.
    ''' </summary>
    Private Sub AddEvent(ByVal ctl As Control)
        Try
            AddHandler ctl.Click, AddressOf Me.InClick
            For Each C As Control In ctl.Controls
                AddEvent(C)
                Funciones.ReleaseMemmory()
            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
