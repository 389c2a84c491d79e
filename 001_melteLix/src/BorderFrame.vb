''' <summary>
''' The flat frame that dormevanLabel, dormevanNumericUpDown and dormevanDateTimePicker draw along
''' their edges after each WM_PAINT, as dormevanTextBox does: the border colour, or the highlight
''' colour while the control (or a part inside it) has the focus or the mouse pointer is over it.
''' </summary>
Friend Module BorderFrame

    ''' <summary>
    ''' Repaints ctl whenever the pointer or the focus comes to or leaves it or one of the parts it
    ''' is made of (the edit box and buttons of a NumericUpDown).
    ''' </summary>
    Friend Sub Attach(ByVal ctl As Control)
        Dim repaint As EventHandler = Sub(sender As Object, e As EventArgs) ctl.Invalidate()
        For Each part As Control In New Control() {ctl}.Concat(ctl.Controls.Cast(Of Control)())
            AddHandler part.MouseEnter, repaint
            AddHandler part.MouseLeave, repaint
            AddHandler part.GotFocus, repaint
            AddHandler part.LostFocus, repaint
        Next
    End Sub

    ''' <summary>One-pixel frame along the client edges of ctl.</summary>
    Friend Sub Draw(ByVal ctl As Control, ByVal clrBorder As Color, ByVal clrHighlight As Color)
        If Not ctl.IsHandleCreated Then Return
        Dim blnHot As Boolean = ctl.Enabled AndAlso (ctl.Site Is Nothing OrElse Not ctl.Site.DesignMode) AndAlso _
            (ctl.ContainsFocus OrElse ctl.ClientRectangle.Contains(ctl.PointToClient(Control.MousePosition)))
        Using gr As Graphics = Graphics.FromHwnd(ctl.Handle), border As New Pen(If(blnHot, clrHighlight, clrBorder))
            gr.DrawRectangle(border, 0, 0, ctl.ClientSize.Width - 1, ctl.ClientSize.Height - 1)
        End Using
    End Sub

End Module
