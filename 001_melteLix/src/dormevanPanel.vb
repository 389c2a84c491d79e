Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Panel painted with a gradient from BackColor to BackColor2 (or BackColor alone when
''' GradientMode is None), with the corners named by CurveMode rounded by Curvature pixels and a
''' border of BorderWidth pixels in BorderColor. Outside the rounded corners the parent's
''' BackColor shows.
''' </summary>
Public Class dormevanPanel
    Inherits Panel

    Private _BackColor2 As Color = Color.White
    Private _BorderColor As Color = Color.Black
    Private _BorderWidth As Integer = 1
    Private _Curvature As Integer = 10
    Private _CurveMode As CornerCurveMode = CornerCurveMode.All
    Private _GradientMode As LinearGradientMode = LinearGradientMode.Horizontal

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer _
                 Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

#Region " Properties "
    <Category("Appearance"), Description("End colour of the gradient; BackColor is the start colour.")> _
    Public Property BackColor2() As Color
        Get
            Return _BackColor2
        End Get
        Set(ByVal Value As Color)
            _BackColor2 = Value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Colour of the border.")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Color)
            _BorderColor = Value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Width of the border in pixels; 0 draws no border."), DefaultValue(1)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal Value As Integer)
            _BorderWidth = Math.Max(0, Value)
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Radius in pixels of the rounded corners."), DefaultValue(10)> _
    Public Property Curvature() As Integer
        Get
            Return _Curvature
        End Get
        Set(ByVal Value As Integer)
            _Curvature = Math.Max(0, Value)
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Corners that are rounded.")> _
    Public Property CurveMode() As CornerCurveMode
        Get
            Return _CurveMode
        End Get
        Set(ByVal Value As CornerCurveMode)
            _CurveMode = Value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Direction of the gradient; None paints BackColor alone.")> _
    Public Property GradientMode() As LinearGradientMode
        Get
            Return _GradientMode
        End Get
        Set(ByVal Value As LinearGradientMode)
            _GradientMode = Value
            Invalidate()
        End Set
    End Property
#End Region

#Region " Painting "
    ''' <summary>
    ''' Outline of the panel inside r. Each corner in CurveMode is an arc of radius Curvature (at
    ''' most half the shorter side); the other corners stay square.
    ''' </summary>
    Private Function GetPath(ByVal r As Rectangle) As GraphicsPath
        Dim path As New GraphicsPath
        Dim d As Integer = Math.Min(_Curvature * 2, Math.Min(r.Width, r.Height))
        If d <= 0 OrElse _CurveMode = CornerCurveMode.None Then
            path.AddRectangle(r)
            Return path
        End If
        If (_CurveMode And CornerCurveMode.TopLeft) <> 0 Then path.AddArc(r.X, r.Y, d, d, 180, 90) Else path.AddLine(r.X, r.Y, r.X, r.Y)
        If (_CurveMode And CornerCurveMode.TopRight) <> 0 Then path.AddArc(r.Right - d, r.Y, d, d, 270, 90) Else path.AddLine(r.Right, r.Y, r.Right, r.Y)
        If (_CurveMode And CornerCurveMode.BottomRight) <> 0 Then path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90) Else path.AddLine(r.Right, r.Bottom, r.Right, r.Bottom)
        If (_CurveMode And CornerCurveMode.BottomLeft) <> 0 Then path.AddArc(r.X, r.Bottom - d, d, d, 90, 90) Else path.AddLine(r.X, r.Bottom, r.X, r.Bottom)
        path.CloseFigure()
        Return path
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = ClientRectangle
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return

        ' The corners cut away by the curves show the parent's colour; only curves are smoothed,
        ' so square edges stay sharp.
        If _Curvature > 0 AndAlso _CurveMode <> CornerCurveMode.None Then
            If Parent IsNot Nothing Then
                Using b As New SolidBrush(Parent.BackColor)
                    g.FillRectangle(b, rect)
                End Using
            End If
            g.SmoothingMode = SmoothingMode.AntiAlias
        End If

        Using path As GraphicsPath = GetPath(New Rectangle(0, 0, rect.Width - 1, rect.Height - 1))
            If BackgroundImage IsNot Nothing Then
                ' The base paints BackColor and the image in its layout, clipped to the outline.
                g.SetClip(path)
                MyBase.OnPaintBackground(e)
                g.ResetClip()
            Else
                Dim fill As Brush
                If _GradientMode = LinearGradientMode.None Then
                    fill = New SolidBrush(BackColor)
                Else
                    fill = New LinearGradientBrush(rect, BackColor, _BackColor2, CType(_GradientMode, Drawing2D.LinearGradientMode))
                End If
                g.FillPath(fill, path)
                fill.Dispose()
            End If
        End Using

        ' The border lies inside the client area: its outline is inset by half the pen width.
        If _BorderWidth > 0 AndAlso _BorderColor.A > 0 Then
            Dim half As Integer = _BorderWidth \ 2
            Using path As GraphicsPath = GetPath(New Rectangle(half, half, rect.Width - 1 - half * 2, rect.Height - 1 - half * 2)), _
                  p As New Pen(_BorderColor, _BorderWidth)
                g.DrawPath(p, path)
            End Using
        End If
    End Sub
#End Region

End Class
