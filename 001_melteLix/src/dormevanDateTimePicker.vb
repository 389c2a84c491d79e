Imports System.ComponentModel

''' <summary>
''' DateTimePicker with the flat frame of dormevanTextBox: BorderColor, or HighlightColor while it
''' has the focus or the mouse pointer is over it.
''' </summary>
Public Class dormevanDateTimePicker
    Inherits DateTimePicker

    Public Sub New()
        MyBase.New()
        BorderFrame.Attach(Me)
    End Sub

    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color = Color.LightGray

    <Category("Appearance"), Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color = Color.RoyalBlue

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the frame goes over what the base painted.
        If m.Msg = 15 Then BorderFrame.Draw(Me, BorderColor, HighlightColor)
    End Sub

End Class
