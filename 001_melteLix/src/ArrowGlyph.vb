''' <summary>
''' Small filled triangle that points one way, drawn on the grips and buttons of the bars.
''' </summary>
Friend Module ArrowGlyph

    ''' <summary>Triangle centred on c, intSize pixels from its centre to its tips.</summary>
    Friend Sub DrawArrow(ByVal g As Graphics, ByVal br As Brush, ByVal c As Point, ByVal direction As ArrowDirection, ByVal intSize As Integer)
        Dim intHalf As Integer = intSize \ 2
        Dim pts() As Point
        Select Case direction
            Case ArrowDirection.Left
                pts = New Point() {New Point(c.X + intHalf, c.Y - intSize), New Point(c.X + intHalf, c.Y + intSize), New Point(c.X - intHalf, c.Y)}
            Case ArrowDirection.Right
                pts = New Point() {New Point(c.X - intHalf, c.Y - intSize), New Point(c.X - intHalf, c.Y + intSize), New Point(c.X + intHalf, c.Y)}
            Case ArrowDirection.Up
                pts = New Point() {New Point(c.X - intSize, c.Y + intHalf), New Point(c.X + intSize, c.Y + intHalf), New Point(c.X, c.Y - intHalf)}
            Case Else
                pts = New Point() {New Point(c.X - intSize, c.Y - intHalf), New Point(c.X + intSize, c.Y - intHalf), New Point(c.X, c.Y + intHalf)}
        End Select
        g.FillPolygon(br, pts)
    End Sub

End Module
