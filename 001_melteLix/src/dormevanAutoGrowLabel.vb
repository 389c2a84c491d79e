Imports System.ComponentModel

''' <summary>
''' Label that keeps its width and grows or shrinks in height to show all of its text, wrapped at
''' word breaks; Center centres each line. Labels docked one under the other in a list therefore
''' each take the room their text needs.
''' </summary>
Public Class dormevanAutoGrowLabel
    Inherits Label

    Private mblnCenter As Boolean = False

    <Category("Appearance"), DefaultValue(False), Description("Centres each line of the text.")> _
    Public Property Center() As Boolean
        Get
            Return mblnCenter
        End Get
        Set(ByVal value As Boolean)
            mblnCenter = value
            TextAlign = If(value, ContentAlignment.TopCenter, ContentAlignment.TopLeft)
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Grow()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        Grow()
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        Grow()
    End Sub

    ''' <summary>Sets Height to the wrapped text's height plus the padding and border.</summary>
    Private Sub Grow()
        If Width <= 0 Then Return
        Dim intInner As Integer = Math.Max(1, ClientSize.Width - Padding.Horizontal)
        Dim szText As Size = TextRenderer.MeasureText(If(Text = "", " ", Text), Font, New Size(intInner, Integer.MaxValue), TextFormatFlags.WordBreak)
        Dim intHeight As Integer = szText.Height + Padding.Vertical + (Height - ClientSize.Height)
        ' Setting Height calls OnSizeChanged again, which then finds nothing to change.
        If intHeight <> Height Then Height = intHeight
    End Sub

End Class
