Imports System.ComponentModel

''' <summary>
''' The border of a dormevanShape: a line of BorderWidth in BorderColor (or in a gradient when both
''' gradient colours are set) with a dash style, or, with Border3D, a 3D border of Border3DStyle.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class BorderProperties
    Public Delegate Sub PropertyChangedEventHandler()
    ''' <summary>
    ''' Raised when BorderColor is set, so that the shape repaints.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler
    Private __BorderWidth As Int16
    Private __BorderColor As Color
    Private __Border3D As Boolean
    Private __DashStyle As Drawing2D.DashStyle
    Private __Border3DStyle As Border3DStyle
    Private __GradiantStartColor As Color
    Private __GradiantEndColor As Color
    Private __GradiantStyle As Drawing2D.LinearGradientMode

    <Description("Select the border color"), _
    NotifyParentPropertyAttribute(True), _
    Browsable(True)> _
    Public Property BorderColor() As Color
        Get
            Return __BorderColor
        End Get
        Set(ByVal Value As Color)
            __BorderColor = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property

    ''' <summary>
    ''' Fields are set directly, so construction raises no PropertyChanged.
    ''' </summary>
    Public Sub New(ByVal BorderWidth As Int16, ByVal BorderColor As Color, ByVal Border3D As Boolean, _
                   ByVal DashStyle As Drawing2D.DashStyle, ByVal Border3DStyle As Border3DStyle, _
                   ByVal GradiantStartColor As Color, ByVal GradiantEndColor As Color, _
                   ByVal GradiantStyle As Drawing2D.LinearGradientMode)
        __BorderWidth = BorderWidth
        __BorderColor = BorderColor
        __Border3D = Border3D
        __DashStyle = DashStyle
        __Border3DStyle = Border3DStyle
        __GradiantStartColor = GradiantStartColor
        __GradiantEndColor = GradiantEndColor
        __GradiantStyle = GradiantStyle
    End Sub

    ''' <summary>
    ''' Draws the border inside rect, so that a wide line is not cut off at the edges.
    ''' </summary>
    Friend Sub Draw(ByVal g As Graphics, ByVal rect As Rectangle)
        If __Border3D Then
            ControlPaint.DrawBorder3D(g, rect, __Border3DStyle)
        ElseIf __BorderWidth > 0 Then
            Dim br As Brush
            If __GradiantStartColor.IsEmpty OrElse __GradiantEndColor.IsEmpty Then
                br = New SolidBrush(__BorderColor)
            Else
                br = New Drawing2D.LinearGradientBrush(rect, __GradiantStartColor, __GradiantEndColor, __GradiantStyle)
            End If
            Using p As New Pen(br, __BorderWidth)
                p.DashStyle = __DashStyle
                g.DrawRectangle(p, rect.X + __BorderWidth / 2.0F, rect.Y + __BorderWidth / 2.0F, rect.Width - __BorderWidth, rect.Height - __BorderWidth)
            End Using
            br.Dispose()
        End If
    End Sub
End Class
