''' <summary>
''' Scrolling list of part tiles (dormevanSpeech), one per assignment, in the order they are added.
''' Clicking or double-clicking a tile raises ItemClick or ItemDoubleClick with that tile.
''' </summary>
Public Class dormevanSpeechList
    Inherits Panel

    Public Event ItemClick(ByVal sender As dormevanSpeech)
    Public Event ItemDoubleClick(ByVal sender As dormevanSpeech)

    Public Sub New()
        MyBase.New()
        Me.AutoScroll = True
    End Sub

    Public Sub Clear()
        For Each Tile As dormevanSpeech In Me.Controls.OfType(Of dormevanSpeech)().ToList()
            Tile.Dispose()
        Next
        Me.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Adds a tile below the others. IdParte and IdAsignacion are the IDs of the PROGRAMA and the
    ''' ASIGNACION; the other texts are shown as given.
    ''' </summary>
    Public Sub Add(ByVal IdParte As String, ByVal IdAsignacion As String, ByVal Siglas As String, ByVal Estudiante As String, ByVal Ayudante As String, ByVal Titulo As String, ByVal Fuente As String, ByVal Aspecto As String, ByVal Marco As String)
        Dim Tile As New dormevanSpeech(IdParte, IdAsignacion, Siglas, Estudiante, Ayudante, Titulo, Fuente, Aspecto, Marco)
        Tile.Dock = DockStyle.Top
        AddHandler Tile.Parte_Click, Sub(Parte As dormevanEntrada) RaiseEvent ItemClick(CType(Parte, dormevanSpeech))
        AddHandler Tile.Parte_DblClick, Sub(Parte As dormevanEntrada) RaiseEvent ItemDoubleClick(CType(Parte, dormevanSpeech))
        Me.Controls.Add(Tile)
        ' Docked controls stack from the end of the collection, so the newest goes to the front to
        ' stay at the bottom.
        Tile.BringToFront()
        Tile.AjustaEntrada()
        ' AjustaEntrada grows the tile while its inner list shows a scroll bar; under Mono none shows
        ' while the tile is too small, so the tile is also made as tall as its labels.
        Tile.Height = Math.Max(Tile.Height, Tile.lblParte.Height + Tile.lblAsignados.Height + Tile.lblDetalle.Height + 25)
    End Sub

End Class

''' <summary>
''' A dormevanEntrada tile filled from texts: part abbreviation, student and helper, title, source,
''' counsel point and setting.
''' </summary>
Public Class dormevanSpeech
    Inherits dormevanEntrada

    Private ReadOnly _IdParte As Integer
    Private ReadOnly _IdAsignacion As Integer

    Public Sub New(ByVal IdParte As String, ByVal IdAsignacion As String, ByVal Siglas As String, ByVal Estudiante As String, ByVal Ayudante As String, ByVal Titulo As String, ByVal Fuente As String, ByVal Aspecto As String, ByVal Marco As String)
        MyBase.New()
        _IdParte = CInt(Val(IdParte))
        _IdAsignacion = CInt(Val(IdAsignacion))
        ' Empty texts are left out, as CargaParte and CargaAsignacion do.
        lblParte.Text = Siglas
        lblAsignados.Text = String.Join(Chr(10), Array.FindAll({Estudiante, Ayudante}, Function(s) s <> Nothing))
        lblDetalle.Text = String.Join(Chr(10), Array.FindAll({Titulo, Fuente, Aspecto, Marco}, Function(s) s <> Nothing))
    End Sub

    Public Shadows ReadOnly Property IdParte() As Integer
        Get
            Return _IdParte
        End Get
    End Property

    Public Shadows ReadOnly Property IdAsignacion() As Integer
        Get
            Return _IdAsignacion
        End Get
    End Property

End Class
