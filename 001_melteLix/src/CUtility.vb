''' <summary>
''' Derives darker and lighter shades by shifting each RGB channel by a fixed amount and clamping at
''' 0 or 255, tests whether a point lies strictly inside a rectangle, and uses both shades to draw a
''' two-toned inset ring.
''' </summary>
Public Class CUtility

    Public Function getDarkColor(ByVal c As System.Drawing.Color, ByVal d As Byte) As System.Drawing.Color
        Dim r, g, b As Byte
        r = 0 : g = 0 : b = 0
        ' A channel at or below d stays 0 rather than wrapping, so with d = 50 a red of 30 becomes
        ' 0.
        If c.R > d Then r = c.R - d
        If c.G > d Then g = c.G - d
        If c.B > d Then b = c.B - d

        ' The three-argument FromArgb gives an opaque color, so the input's alpha is not kept.
        getDarkColor = System.Drawing.Color.FromArgb(r, g, b)
    End Function

    Public Function getLightColor(ByVal c As System.Drawing.Color, ByVal d As Byte) As System.Drawing.Color
        Dim r, g, b As Byte
        r = 255 : g = 255 : b = 255

        ' Widened to Integer so the sum can pass 255 safely; 230 + 50 = 280 fails the test and
        ' leaves 255.
        If CInt(c.R) + d <= 255 Then r = CByte(CInt(c.R) + d)
        If CInt(c.G) + d <= 255 Then g = CByte(CInt(c.G) + d)
        If CInt(c.B) + d <= 255 Then b = CByte(CInt(c.B) + d)

        getLightColor = System.Drawing.Color.FromArgb(r, g, b)
    End Function
    Public Function isPointinRectangle(ByVal p As System.Drawing.Point, ByVal r As System.Drawing.Rectangle) As Boolean
        isPointinRectangle = False
        ' Comparisons are strict, so points on the border count as outside.
        If p.X > r.X And p.X < r.X + r.Width And p.Y > r.Y And p.Y < r.Y + r.Height Then
            isPointinRectangle = True

        End If
    End Function
    Public Sub DrawInsetCircle(ByRef g As System.Drawing.Graphics, ByRef r As System.Drawing.Rectangle, ByVal p As Pen)
        Dim pDark As New Pen(getDarkColor(p.Color, 50))
        Dim pLight As New Pen(getLightColor(p.Color, 50))
        Dim tmpcircle As Rectangle
        ' Draws Width + 1 concentric rings, each inset one more pixel per side, lighting one half
        ' and darkening the opposite half.
        For i As Integer = 0 To CInt(p.Width)
            tmpcircle = New Rectangle(r.X + i, r.Y + i, r.Width - i * 2, r.Height - i * 2)

            g.DrawArc(pLight, tmpcircle, -45, 180)
            g.DrawArc(pDark, tmpcircle, 135, 180)
        Next
        pDark.Dispose()
        pLight.Dispose()
    End Sub

End Class
