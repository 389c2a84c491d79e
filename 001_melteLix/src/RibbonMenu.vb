' Draws rounded-rectangle shapes for a custom context menu and a borderless form. The menu strip
' paints its own rounded background, leaves item drawing to its renderer, and does nothing in
' OnPaint or OnPaintGrip. The form clips its window region to a rounded path on every paint. Both
' classes build their paths with a DrawArc helper that adds four corner arcs sized by _radius.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles
Public Class dormevanRibbonMenu
    Inherits ContextMenuStrip
    ''' <summary>
    ''' Side of each corner arc's bounding square, so the corner radius is half this, 2.5 px.
    ''' </summary>
    Dim _radius As Integer = 5
    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw _
        Or ControlStyles.SupportsTransparentBackColor _
        Or ControlStyles.AllPaintingInWmPaint _
        Or ControlStyles.DoubleBuffer _
        Or ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.Opaque, False)
        ' With SupportsTransparentBackColor set, the area outside the rounded path is not painted
        ' over with a solid color.
        BackColor = Color.Transparent
        DropShadowEnabled = True
        Renderer = New dormevanRibbonMenuRenderer
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics
        Dim pa As New GraphicsPath
        ' One pixel smaller so the outline's right and bottom edges stay inside the client area.
        Dim re As New Rectangle(0, 0, Width - 1, Height - 1)
        g = e.Graphics
        g.SmoothingMode = SmoothingMode.HighQuality
        With re.Size
            ' For sizes of 5 or less the four 5-px corner arcs would meet or overlap, so nothing
            ' is drawn.
            If .Width > 5 And re.Size.Height > 5 Then
                pa.Dispose()
                pa = New GraphicsPath
                DrawArc(re, pa)
                Using br As New SolidBrush(Color.FromArgb(250, 250, 250))
                    g.FillPath(br, pa)
                End Using
                Dim mr As New Rectangle(1, 1, 24, Me.Height - 3)
                Using pn As New Pen(Color.FromArgb(134, 134, 134))
                    g.DrawPath(pn, pa)
                End Using
            End If
        End With
        ' Runs whether or not the size check passed, so the path is always released.
        pa.Dispose()
    End Sub
    ''' <summary>
    ''' The base OnPaint is not called, so the Paint event is not raised for this strip.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Protected Overrides Sub OnPaintGrip(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    ''' <summary>
    ''' Arcs go clockwise from top-left (start angles 180, 270, 0, 90), and CloseFigure joins them
    ''' with straight edges; for width 100 the top-right arc box starts at x 95.
    ''' </summary>
    Sub DrawArc(ByVal re As Rectangle, ByVal pa As GraphicsPath)
        Dim w1 As Integer = _radius
        Dim w2 As Integer = _radius
        Dim w3 As Integer = _radius
        Dim w4 As Integer = _radius
        pa.AddArc(re.X, re.Y, w1, w1, 180, 90)
        pa.AddArc(re.Width - w2, re.Y, w2, w2, 270, 90)
        pa.AddArc(re.Width - w3, re.Height - w3, w3, w3, 0, 90)
        pa.AddArc(re.X, re.Height - w4, w4, w4, 90, 90)
        pa.CloseFigure()
    End Sub
    ''' <summary>
    ''' Shrinks by one pixel on each side: (0,0,10,10) gives (1,1,8,8).
    ''' </summary>
    Public Function Deflate(ByVal re As Rectangle) As Rectangle
        Dim sz As New Rectangle(re.X + 1, re.Y + 1, re.Width - 2, re.Height - 2)
        Return sz
    End Function
End Class
Public Class RibbonMenuShadow
    Inherits Form

#Region " constructor"
    Dim _radius As Integer = 8
    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw _
        Or ControlStyles.SupportsTransparentBackColor _
        Or ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.Opaque, False)
        ' Pixels painted in fuchsia become see-through on the form.
        Me.TransparencyKey = Color.Fuchsia
        Me.Padding = New Padding(1)
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
#End Region
#Region " paint background"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.Default
        Dim re As New Rectangle(0, 0, Width, Height)
        Dim pa As New GraphicsPath
        DrawArc(re, pa)
        ' The window shape is reset on each paint, and ResizeRedraw repaints after a resize, so
        ' the region follows the size.
        Region = New System.Drawing.Region(pa)
        ' The inner shape has a fixed 110 px square at offset 10, whatever the form's size.
        Dim rEr As New Rectangle(10, 10, 110, 110)
        pa.Dispose()
        pa = New GraphicsPath
        DrawArc(rEr, pa)
        Using br As New SolidBrush(Color.FromArgb(10, 10, 10, 10))
            g.FillPath(br, pa)
        End Using
        g.DrawPath(Pens.Red, pa)
        pa.Dispose()
    End Sub
    Sub DrawArc(ByVal re As Rectangle, ByVal pa As GraphicsPath)
        Dim w1 As Integer = _radius
        Dim w2 As Integer = _radius
        Dim w3 As Integer = _radius
        Dim w4 As Integer = _radius
        pa.AddArc(re.X, re.Y, w1, w1, 180, 90)
        pa.AddArc(re.Width - w2, re.Y, w2, w2, 270, 90)
        pa.AddArc(re.Width - w3, re.Height - w3, w3, w3, 0, 90)
        pa.AddArc(re.X, re.Height - w4, w4, w4, 90, 90)
        pa.CloseFigure()
    End Sub
#End Region

End Class
