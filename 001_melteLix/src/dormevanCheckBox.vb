' Shows a flat check box whose 10x10 check square gets a custom border, drawn in a highlight
' colour while the control has focus or the mouse is over it. WndProc draws the border after the
' base painting, placed from CheckAlign and the control's size. The constructor forces the flat
' style, and the FlatStyle property ignores later assignments, so the base painting stays flat
' under the border. The colour and highlight setters repaint only on a real change. The
' ShouldSerialize functions keep the designer from writing out default colours.
Option Compare Text

Imports System.ComponentModel

Public Class dormevanCheckBox

    Private mblnHighlight As Boolean = True
    Private mclrHighlight As Color = Color.RoyalBlue
    Private mclrBorder As Color = Color.LightGray

    Public Event MouseEnter(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Repaints so the border can switch to the highlight colour, then raises this class's own
    ''' MouseEnter event.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If mblnHighlight Then Invalidate()
        RaiseEvent MouseEnter(Me, e)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Call the ancestor's painting routine
        MyBase.WndProc(m)

        ' &HF is WM_PAINT. Drawing after MyBase.WndProc puts the border on top of the base
        ' painting.
        If m.Msg = &HF Then
            Dim gr As Graphics
            Dim p As Pen
            Dim y As Single

            ' First get the y-coordinate of the checkbox.  We still need to check the CheckAlign property
            ' to determine whether the checkbox has the "odd" height or not.
            Select Case CheckAlign
                Case ContentAlignment.TopCenter, ContentAlignment.TopLeft, ContentAlignment.TopRight
                    y = 2
                Case ContentAlignment.BottomCenter, ContentAlignment.BottomLeft, ContentAlignment.BottomRight
                    y = ClientRectangle.Bottom - 11
                Case Else
                    ' A nonzero remainder means the height is odd. Height 17 gives y = 3, while
                    ' Height 16 takes the even branch and gives y = 2.
                    If Math.IEEERemainder(Height, 2) Then
                        y = (Height - 11) / 2
                    Else
                        y = (Height - 12) / 2
                    End If
            End Select

            ' Now get the x-coordinate of the checkbox.
            Dim x As Single
            ' Left alignments match no case, so x stays 0. A centred box in a control 100 wide
            ' gets x = 44.5.
            Select Case CheckAlign
                Case ContentAlignment.MiddleCenter, ContentAlignment.TopCenter, ContentAlignment.BottomCenter
                    x = (Width - 11) / 2
                Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                    x = Width - 11
            End Select

            ' Draw the border.
            If Not DesignMode AndAlso mblnHighlight Then
                ' Converts the cursor's screen position to client coordinates, so hovering over
                ' any part of the control counts, not just the check square.
                If Focused OrElse ClientRectangle.Contains(PointToClient(MousePosition)) Then
                    p = New Pen(mclrHighlight)
                Else
                    p = New Pen(mclrBorder)
                End If
            Else
                p = New Pen(mclrBorder)
            End If

            ' Draws on its own Graphics from CreateGraphics, which is disposed at once along with
            ' the pen.
            gr = CreateGraphics()
            gr.DrawRectangle(p, x, y, 10, 10)
            gr.Dispose()
            gr = Nothing
            p.Dispose()
        End If
    End Sub

    Public Sub New()
        ' Replaces the RoyalBlue field initializer with the system highlight colour. This matches
        ' the default that ShouldSerializeHighlightColor tests against.
        mclrHighlight = System.Drawing.SystemColors.Highlight
        mclrBorder = System.Drawing.Color.LightGray
        MyBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    End Sub


    <Category("Behavior"), Description("Indicates whether the control will have its border highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True."), DefaultValue(True)> _
    Public Property HighlightBorder() As Boolean
        Get
            Return mblnHighlight
        End Get
        Set(ByVal value As Boolean)
            If value <> mblnHighlight Then
                mblnHighlight = value
                If Not DesignMode Then Invalidate()
            End If
        End Set
    End Property

    <Category("Appearance"), Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color
        Get
            Return mclrHighlight
        End Get
        Set(ByVal value As Color)
            If Not value.Equals(mclrHighlight) Then
                mclrHighlight = value
                If Not DesignMode AndAlso mblnHighlight Then Invalidate()
            End If
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeHighlightColor() As Boolean
        ' The designer writes the color out only when it differs from the system highlight color.
        Return Not mclrHighlight.Equals(System.Drawing.SystemColors.Highlight)
    End Function

    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get
            Return mclrBorder
        End Get
        Set(ByVal value As Color)
            If Not value.Equals(mclrBorder) Then
                mclrBorder = value
                ' Unlike the other setters, this one repaints in design mode too.
                Invalidate()
            End If
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeBorderColor() As Boolean
        ' LightGray is the constructor's value, so only a changed border colour is serialized.
        Return Not mclrBorder.Equals(Color.LightGray)
    End Function

    ''' <summary>
    ''' Hidden from the property grid, and the setter discards its value, so the style stays Flat as
    ''' set in New.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property FlatStyle() As System.Windows.Forms.FlatStyle
        Get
            Return MyBase.FlatStyle
        End Get
        Set(ByVal value As System.Windows.Forms.FlatStyle)
            ' Do nothing
        End Set
    End Property

End Class
