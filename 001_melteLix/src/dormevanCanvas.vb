' Lets the user place points with the mouse and paints a smooth curve through them as a chain of
' cubic Bezier segments, one segment for each pair of neighbouring points. A left click appends a
' point and a right click removes the last one. Each change raises CanvasChange and invalidates,
' so the Paint handler redraws everything from m_Pts. For each segment the Paint handler derives
' two inner control points from the neighbouring points and Tension, then DrawBezier draws the
' optional control lines, the markers and the curve itself through DrawCurve and the X and Y
' functions. The style properties are only read while painting, so setting them shows on the next
' repaint.
Option Compare Text

Imports System.ComponentModel

Public Class dormevanCanvas

    ''' <summary>
    ''' Points in click order. The array grows by one slot per click with ReDim Preserve, so its
    ''' length matches m_NumPoints except after CleanCanvas, which leaves one leftover slot while
    ''' the count is zero.
    ''' </summary>
    Private m_Pts() As PointF
    Private m_NumPoints As Integer = 0

    ''' <summary>
    ''' The Paint handler scales this to an addend of Tension / 0.5 * 0.175, so the default 0.5
    ''' gives 0.175. A value of 0 puts each control point on its segment's end point, which makes
    ''' every segment straight.
    ''' </summary>
    Private _Tension As Single = 0.5
    ' Tension controls the shape of the cross lines between points

    Private Const GAP As Integer = 2

    Private _DrawPoints As Boolean = True
    Private _DrawControlPoints As Boolean = True
    Private _DrawLines As Boolean = True
    Private _DrawControlLines As Boolean = True

    Private _LineColor As Color = Color.Blue
    Private _LineWidth As Integer = 1
    Private _ControlLineColor As Color = Color.Gray

    Private _PointBorderColor As Color = Color.Black
    Private _PointFillColor As Color = Color.Blue
    Private _ControlPointBorderColor As Color = Color.Gray
    Private _ControlPointFillColor As Color = Color.Silver

    ''' <summary>
    ''' Segment limit checked in MouseDown, where 0 means no limit. Adding stops only once
    ''' m_NumPoints &gt; TotalLines, so a value of 3 allows 4 points, which is 3 segments.
    ''' </summary>
    Private _TotalLines As Integer = 0

    Public Event CanvasChange()

    Public Property TotalLines() As Integer
        Get
            Return _TotalLines
        End Get
        Set(ByVal value As Integer)
            _TotalLines = value
        End Set
    End Property

    Public Property Tension() As Single
        Get
            Return _Tension
        End Get
        Set(ByVal value As Single)
            _Tension = value
        End Set
    End Property

    Public Property DrawPoints() As Boolean
        Get
            Return _DrawPoints
        End Get
        Set(ByVal value As Boolean)
            _DrawPoints = value
        End Set
    End Property

    Public Property DrawControlPoints() As Boolean
        Get
            Return _DrawControlPoints
        End Get
        Set(ByVal value As Boolean)
            _DrawControlPoints = value
        End Set
    End Property

    Public Property DrawLines() As Boolean
        Get
            Return _DrawLines
        End Get
        Set(ByVal value As Boolean)
            _DrawLines = value
        End Set
    End Property

    Public Property DrawControlLines() As Boolean
        Get
            Return _DrawControlLines
        End Get
        Set(ByVal value As Boolean)
            _DrawControlLines = value
        End Set
    End Property

    Public Property LineColor() As Color
        Get
            Return _LineColor
        End Get
        Set(ByVal value As Color)
            _LineColor = value
        End Set
    End Property

    Public Property LineWidth() As Integer
        Get
            Return _LineWidth
        End Get
        Set(ByVal value As Integer)
            _LineWidth = value
        End Set
    End Property

    Public Property ControlLineColor() As Color
        Get
            Return _ControlLineColor
        End Get
        Set(ByVal value As Color)
            _ControlLineColor = value
        End Set
    End Property

    Public Property PointBorderColor() As Color
        Get
            Return _PointBorderColor
        End Get
        Set(ByVal value As Color)
            _PointBorderColor = value
        End Set
    End Property

    Public Property PointFillColor() As Color
        Get
            Return _PointFillColor
        End Get
        Set(ByVal value As Color)
            _PointFillColor = value
        End Set
    End Property

    Public Property ControlPointBorderColor() As Color
        Get
            Return _ControlPointBorderColor
        End Get
        Set(ByVal value As Color)
            _ControlPointBorderColor = value
        End Set
    End Property

    Public Property ControlPointFillColor() As Color
        Get
            Return _ControlPointFillColor
        End Get
        Set(ByVal value As Color)
            _ControlPointFillColor = value
        End Set
    End Property

    ''' <summary>
    ''' One less than the point count, so this returns -1 when the canvas is empty.
    ''' </summary>
    Public ReadOnly Property Lines() As Integer
        Get
            Return m_NumPoints - 1
        End Get
    End Property

    ''' <summary>
    ''' Draws one segment, where pt0 and pt3 are its ends and pt1 and pt2 its control points. Each
    ''' part is gated by its own flag, and every marker is a 6x6 square centred on its point.
    ''' </summary>
    Private Sub DrawBezier(ByVal gr As Graphics, ByVal pt0 As PointF, _
        ByVal pt1 As PointF, ByVal pt2 As PointF, ByVal pt3 As PointF)

        ' Draw the control lines.
        Dim control_pen As New Pen(_ControlLineColor)
        ' A single pen serves for every marker outline. Its Brush property supplies a fill brush
        ' in the pen's current colour, so Color is reset before each fill and before each outline.
        Dim control_brush As New Pen(Color.White)
        control_pen.DashStyle = Drawing2D.DashStyle.Custom
        ' Dashes 4 units long with 4-unit gaps.
        control_pen.DashPattern = New Single() {4, 4}
        If _DrawControlLines Then
            gr.DrawLine(control_pen, pt0.X, pt0.Y, pt1.X, pt1.Y)
            gr.DrawLine(control_pen, pt2.X, pt2.Y, pt3.X, pt3.Y)
        End If
        control_pen.Dispose()

        ' Draw the control points pt1 and pt2.
        If _DrawControlPoints Then
            control_brush.Color = _ControlPointFillColor
            Using fill As Brush = control_brush.Brush
                gr.FillRectangle(fill, pt1.X - 3, pt1.Y - 3, 6, 6)
            End Using
            control_brush.Color = _ControlPointBorderColor
            gr.DrawRectangle(control_brush, pt1.X - 3, pt1.Y - 3, 6, 6)

            control_brush.Color = _ControlPointFillColor
            Using fill As Brush = control_brush.Brush
                gr.FillRectangle(fill, pt2.X - 3, pt2.Y - 3, 6, 6)
            End Using
            control_brush.Color = _ControlPointBorderColor
            gr.DrawRectangle(control_brush, pt2.X - 3, pt2.Y - 3, 6, 6)
        End If

        ' Draw the point pt3.
        If _DrawPoints Then
            ' Only the end point of each segment is drawn, so a point shared by two segments is
            ' drawn once. The start point of the curve is also drawn on the first segment.
            If pt0 = m_Pts(0) Then
                control_brush.Color = _PointFillColor
                Using fill As Brush = control_brush.Brush
                    gr.FillRectangle(fill, pt0.X - 3, pt0.Y - 3, 6, 6)
                End Using
                control_brush.Color = _PointBorderColor
                gr.DrawRectangle(control_brush, pt0.X - 3, pt0.Y - 3, 6, 6)
            End If
            control_brush.Color = _PointFillColor
            Using fill As Brush = control_brush.Brush
                gr.FillRectangle(fill, pt3.X - 3, pt3.Y - 3, 6, 6)
            End Using
            control_brush.Color = _PointBorderColor
            gr.DrawRectangle(control_brush, pt3.X - 3, pt3.Y - 3, 6, 6)
        End If
        control_brush.Dispose()

        ' Draw the curve.
        If _DrawLines Then
            ' A step of 0.01 splits each segment into about 100 straight pieces.
            DrawCurve(gr, 0, 1, 0.01, pt0, pt1, pt2, pt3)
        End If
    End Sub

    ''' <summary>
    ''' Approximates the curve as a polyline by sampling X and Y from start_t in steps of dt. The
    ''' last sample is the largest t below stop_t. With single-precision steps of 0.01 that is near
    ''' 0.99, so the polyline ends just short of pt3.
    ''' </summary>
    Private Sub DrawCurve(ByVal gr As Graphics, ByVal start_t As Single, ByVal stop_t As Single, ByVal dt As Single, _
        ByVal pt0 As PointF, ByVal pt1 As PointF, ByVal pt2 As PointF, ByVal pt3 As PointF)

        Dim draw_pen As New Pen(_LineColor, _LineWidth)
        Dim t As Single = start_t
        Dim x1 As Single, x2 As Single
        Dim y1 As Single, y2 As Single
        x2 = X(t, pt0.X, pt1.X, pt2.X, pt3.X)
        y2 = Y(t, pt0.Y, pt1.Y, pt2.Y, pt3.Y)
        t += dt
        Do While t < stop_t
            x1 = x2
            y1 = y2
            x2 = X(t, pt0.X, pt1.X, pt2.X, pt3.X)
            y2 = Y(t, pt0.Y, pt1.Y, pt2.Y, pt3.Y)
            gr.DrawLine(draw_pen, x1, y1, x2, y2)
            t += dt
        Loop
        draw_pen.Dispose()
    End Sub

    Private Sub picCanvas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            If m_NumPoints > 0 Then
                m_NumPoints -= 1
                ' Shrinks the array to the new count so it stays in step with m_NumPoints.
                ReDim Preserve m_Pts(0 To m_NumPoints - 1)
            End If
        Else
            ' Clicks past the TotalLines limit are dropped without raising CanvasChange.
            If _TotalLines > 0 AndAlso m_NumPoints > _TotalLines Then Exit Sub
            ReDim Preserve m_Pts(0 To m_NumPoints)

            m_Pts(m_NumPoints).X = e.X
            m_Pts(m_NumPoints).Y = e.Y
            m_NumPoints += 1
        End If

        ' Subscribers get the event before the repaint is queued, so Lines already reflects the
        ' change.
        RaiseEvent CanvasChange()

        DrawCanvas()
    End Sub

    Private Sub DrawCanvas()
        ' Only queues a repaint; the drawing itself happens in the Paint handler.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Cubic Bernstein form of the curve: t = 0 gives x0 and t = 1 gives x3. At t = 0.5 the result
    ''' is (x0 + 3*x1 + 3*x2 + x3) / 8, so 0, 0, 100, 100 gives 50.
    ''' </summary>
    Private Function X(ByVal t As Single, ByVal x0 As Single, _
                        ByVal x1 As Single, ByVal x2 As Single, _
                        ByVal x3 As Single) As Single
        Return x0 * ((1 - t) ^ 3) _
            + x1 * 3 * t * ((1 - t) ^ 2) _
            + x2 * 3 * (t ^ 2) * (1 - t) _
            + x3 * (t ^ 3)
    End Function

    ''' <summary>
    ''' Same polynomial as X, applied to the y coordinates.
    ''' </summary>
    Private Function Y(ByVal t As Single, ByVal y0 As Single, _
                        ByVal y1 As Single, ByVal y2 As Single, _
                        ByVal y3 As Single) As Single
        Return y0 * ((1 - t) ^ 3) _
            + y1 * 3 * t * ((1 - t) ^ 2) _
            + y2 * 3 * (t ^ 2) * (1 - t) _
            + y3 * (t ^ 3)
    End Function

    ''' <summary>
    ''' Expands the same curve into the power form A*t^3 + B*t^2 + C*t + D for each axis and returns
    ''' the coefficients through the ByRef arguments. For x values 0, 0, 100, 100 this gives A =
    ''' -200, B = 300, C = 0 and D = 0, which again yields 50 at t = 0.5.
    ''' </summary>
    Private Sub GetBezierValues(ByVal pt0 As PointF, ByVal pt1 As PointF, _
        ByVal pt2 As PointF, ByVal pt3 As PointF, _
        ByRef Ax As Single, ByRef Bx As Single, ByRef Cx As Single, _
        ByRef Dx As Single, ByRef Ay As Single, ByRef By As Single, _
        ByRef Cy As Single, ByRef Dy As Single)

        Ax = pt3.X - pt0.X - (3 * pt2.X) + (3 * pt1.X)
        Bx = (3 * pt0.X) - (6 * pt1.X) + (3 * pt2.X)
        Cx = (-3 * pt0.X) + (3 * pt1.X)
        Dx = pt0.X

        Ay = pt3.Y - pt0.Y - (3 * pt2.Y) + (3 * pt1.Y)
        By = (3 * pt0.Y) - (6 * pt1.Y) + (3 * pt2.Y)
        Cy = (-3 * pt0.Y) + (3 * pt1.Y)
        Dy = pt0.Y
    End Sub

    Private Sub picCanvas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' With a single point the loop below runs zero times, so nothing is drawn.
        If m_NumPoints < 1 Then Exit Sub

        Dim i As Integer
        Dim pt1 As PointF
        Dim pt2 As PointF
        Dim pt0 As PointF
        Dim pt3 As PointF
        Dim t As Single

        ' Compute the t addend for intermediate points.
        t = _Tension / 0.5 * 0.175

        ' Each pass draws the segment from point i to point i + 1. The neighbours pt0 and pt3 are
        ' clamped to the array ends, so the first and last segments use their own end point as the
        ' missing neighbour.
        For i = 0 To m_Pts.GetUpperBound(0) - 1
            pt0 = m_Pts(Math.Max(i - 1, 0))
            pt1 = m_Pts(i)
            pt2 = m_Pts(i + 1)
            pt3 = m_Pts(Math.Min(i + 2, m_Pts.GetUpperBound(0)))

            Dim v1 As PointF = m_Pts(i)
            Dim v4 As PointF = m_Pts(i + 1)

            ' Direction from the previous point to the next one, which serves as the tangent at
            ' the segment start.
            Dim c1 As New PointF
            c1.X = pt2.X - pt0.X
            c1.Y = pt2.Y - pt0.Y

            Dim v2 As New PointF
            v2.X = pt1.X + t * c1.X
            v2.Y = pt1.Y + t * c1.Y

            ' Direction from point i to point i + 2, which serves as the tangent at the segment
            ' end; v3 steps back from pt2 along it.
            Dim c2 As New PointF
            c2.X = pt3.X - m_Pts(i).X
            c2.Y = pt3.Y - m_Pts(i).Y

            Dim v3 As New PointF
            v3.X = pt2.X - t * c2.X
            v3.Y = pt2.Y - t * c2.Y

            ' Example with points (0,0), (100,0), (200,0) and an addend of 0.175. For i = 0, pt0
            ' is clamped to (0,0) and c1 = (100,0), so v2 = (17.5,0). Then c2 = (200,0), so v3 =
            ' (65,0).
            DrawBezier(e.Graphics, v1, v2, v3, v4)
        Next i

    End Sub

    ''' <summary>
    ''' Sets the count to zero but leaves a one-element array. The count check in Paint keeps that
    ''' slot from being drawn, and the next left click overwrites index 0.
    ''' </summary>
    Public Sub CleanCanvas()
        m_NumPoints = 0
        ReDim Preserve m_Pts(0 To m_NumPoints)

        RaiseEvent CanvasChange()

        DrawCanvas()
    End Sub

End Class
