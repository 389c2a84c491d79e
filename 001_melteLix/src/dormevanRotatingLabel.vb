Imports System.ComponentModel

''' <summary>
''' Label whose text is drawn turned by rotationAngle degrees (clockwise) about the centre of the
''' label, so 270 reads upwards from bottom to top. With quadrantMode the angle is rounded to the
''' nearest multiple of 90.
''' </summary>
Public Class dormevanRotatingLabel
    Inherits Label

    Private _rotationAngle As Integer = 0
    Private _quadrantMode As Boolean = False

    <Category("Appearance"), Description("Clockwise rotation of the text in degrees."), DefaultValue(0)> _
    Public Property rotationAngle() As Integer
        Get
            Return _rotationAngle
        End Get
        Set(ByVal value As Integer)
            _rotationAngle = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Rounds the rotation to a multiple of 90 degrees."), DefaultValue(False)> _
    Public Property quadrantMode() As Boolean
        Get
            Return _quadrantMode
        End Get
        Set(ByVal value As Boolean)
            _quadrantMode = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The base Label text is not drawn; the background is already painted.
        Dim angle As Single = _rotationAngle
        If _quadrantMode Then angle = CSng(Math.Round(_rotationAngle / 90.0) * 90)
        Dim g As Graphics = e.Graphics
        Dim size As SizeF = g.MeasureString(Text, Font)
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(Width / 2.0!, Height / 2.0!)
        g.RotateTransform(angle)
        Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
            g.DrawString(Text, Font, b, -size.Width / 2.0!, -size.Height / 2.0!)
        End Using
        g.Restore(state)
    End Sub

End Class
