Imports System.ComponentModel

''' <summary>
''' dormevanTextBox (flat border, BorderColor and HighlightColor) that takes typed characters only
''' where Mask allows them: one mask character per position, 9 or 0 for a digit, any other mask
''' character for any character. The mask is flexible: positions may stay empty, and Text holds
''' only what was entered, e.g. "12" with Mask "999999". Text set by code is not checked.
''' </summary>
Public Class dormevanFlexMaskEditBox
    Inherits dormevanTextBox

    Private msMask As String = ""

    <Category("Behavior"), DefaultValue(""), Description("One character per position: 9 or 0 for a digit, anything else for any character. Its length is the longest text that can be typed.")> _
    Public Property Mask() As String
        Get
            Return msMask
        End Get
        Set(ByVal value As String)
            msMask = If(value, "")
            ' An empty mask puts no limit on the length (MaxLength 0 is the TextBox maximum).
            MaxLength = msMask.Length
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Control keys (backspace, copy, paste) pass; a typed character must suit the mask
        ' character of the position where it goes.
        If msMask.Length > 0 AndAlso Not Char.IsControl(e.KeyChar) AndAlso SelectionStart < msMask.Length Then
            If "90".IndexOf(msMask.Chars(SelectionStart)) >= 0 AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
