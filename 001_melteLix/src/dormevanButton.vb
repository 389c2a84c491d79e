Imports System.ComponentModel

''' <summary>
''' Button that draws its own border of BorderWidth pixels after the base paint: BorderColor
''' normally, HighlightColor while it has the focus or the pointer is over it.
''' </summary>
Public Class dormevanButton
    Inherits Button

    Private mclrBorder As Color = Color.LightGray
    Private mclrHighlight As Color = Color.RoyalBlue
    Private msngBorderWidth As Single = 1.0!
    Private mblnOver As Boolean = False

    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get
            Return mclrBorder
        End Get
        Set(ByVal value As Color)
            mclrBorder = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Width of the border in pixels; 0 draws no border."), DefaultValue(1.0!)> _
    Public Property BorderWidth() As Single
        Get
            Return msngBorderWidth
        End Get
        Set(ByVal value As Single)
            msngBorderWidth = Math.Max(0.0!, value)
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("The color of the control's border when it has the focus or the mouse pointer is over it.")> _
    Public Property HighlightColor() As Color
        Get
            Return mclrHighlight
        End Get
        Set(ByVal value As Color)
            mclrHighlight = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        mblnOver = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        mblnOver = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        Invalidate()
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        Invalidate()
        MyBase.OnLostFocus(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If msngBorderWidth <= 0 Then Return
        Dim clr As Color = mclrBorder
        If Not DesignMode AndAlso Enabled AndAlso (Focused OrElse mblnOver) Then clr = mclrHighlight
        ' The pen is centred on the outline, so the outline is inset by half the width; a 2 px
        ' border on a 75 x 23 button covers x 0..1 and 73..74.
        Dim half As Single = msngBorderWidth / 2.0!
        Using p As New Pen(clr, msngBorderWidth)
            e.Graphics.DrawRectangle(p, half, half, Width - msngBorderWidth, Height - msngBorderWidth)
        End Using
    End Sub

End Class
