Imports System.ComponentModel

''' <summary>
''' NumericUpDown with the flat frame of dormevanTextBox: BorderColor, or HighlightColor while it
''' has the focus or the mouse pointer is over it.
''' </summary>
Public Class dormevanNumericUpDown
    Inherits NumericUpDown

    Public Sub New()
        MyBase.New()
        BorderFrame.Attach(Me)
    End Sub

    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color = Color.LightGray

    <Category("Appearance"), Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color = Color.RoyalBlue

    Private mblnFitting As Boolean = False

    ''' <summary>
    ''' Keeps the edit box and the buttons one pixel off the client edges, where the frame goes.
    ''' Where the base already leaves room for its own border (themed Windows), nothing moves;
    ''' where they touch the edges (Mono), they move in by a pixel.
    ''' </summary>
    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        ' Moving the parts lays this control out again: that pass has nothing to do.
        If mblnFitting Then Return
        MyBase.OnLayout(e)
        mblnFitting = True
        For Each part As Control In Controls
            Dim x As Integer = Math.Max(1, part.Left)
            Dim y As Integer = Math.Max(1, part.Top)
            part.SetBounds(x, y, Math.Min(part.Width, ClientSize.Width - 1 - x), Math.Min(part.Height, ClientSize.Height - 1 - y))
        Next
        mblnFitting = False
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the frame goes over what the base painted.
        If m.Msg = 15 Then BorderFrame.Draw(Me, BorderColor, HighlightColor)
    End Sub

End Class
