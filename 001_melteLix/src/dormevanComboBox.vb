' Draws a flat combo box: after Windows paints the control, WndProc paints over it with a
' one-pixel border, a drop-down button strip and an arrow, and for the DropDownList style also the
' selected text. The border and button take the highlight color only at run time, while enabled,
' with HighlightBorder on and the control focused or under the mouse. The mouse, focus, selection
' and key overrides therefore only invalidate, so that WndProc repaints with the new state. A
' nested NativeWindow, attached once the handle exists, subclasses the edit child and redraws its
' text in a dimmed color while the control is disabled.
Option Compare Text
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Public Class dormevanComboBox
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Created in OnHandleCreated from the handle current at that moment; it stays Nothing until a
    ''' handle exists.
    ''' </summary>
    Private mnwEdtCtl As EditControlWindow
    ''' <summary>
    ''' Checked by every repaint trigger and by WndProc; when False the border always uses
    ''' mclrBorder, and the mouse and focus overrides skip the repaint.
    ''' </summary>
    Private mblnHighlight As Boolean = True
    ''' <summary>
    ''' These color defaults are repeated in ShouldSerializeHighlightColor and
    ''' ShouldSerializeBorderColor, so a change here needs the same change there, or the designer
    ''' will write or omit the colors wrongly.
    ''' </summary>
    Private mclrHighlight As Color = Color.RoyalBlue
    Private mclrBorder As Color = Color.LightGray

    ' private nested class to handle the control's text box
    Private Class EditControlWindow
        Inherits NativeWindow
        ''' <summary>
        ''' Back-reference used to read the combo's Enabled, DropDownStyle, Text and Font at paint
        ''' time.
        ''' </summary>
        Private mctlComboBox As dormevanComboBox

        ''' <summary>
        ''' Finds the edit child through the combo's Handle, so it must run after that handle
        ''' exists, as it does from OnHandleCreated.
        ''' </summary>
        Friend Sub New(ByVal FlatComboBox As dormevanComboBox)
            MyBase.New()
            mctlComboBox = FlatComboBox
            ' assign the handle of the combobox's textbox control to this window
            AssignHandle(Win32API.GetDlgItem(mctlComboBox.Handle, 1001))
        End Sub

        ''' <summary>
        ''' Redraws the edit child only after WM_PAINT, and only while the combo is disabled and has
        ''' an editable style; in every other case the native drawing is left as it is.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            Dim hdc As IntPtr ' handle to the device context
            Dim rect As Win32API.RECT ' structure to hold the client rectangle
            Dim graph As Graphics ' graphics object for painting

            ' The base handler runs first so that the edit child finishes its own painting and the
            ' dimmed text below lands on top of it.
            MyBase.WndProc(m)

            ' if this is NOT a WM_PAINT message, exit
            If Not m.Msg = &HF Then Exit Sub

            ' if the control is enabled, let Windows handle drawing the
            ' text box, since the appearance is good when enabled
            If mctlComboBox.Enabled Then Exit Sub

            ' if the combobox is a DropDownList, exit
            If mctlComboBox.DropDownStyle = _
                    ComboBoxStyle.DropDownList Then Exit Sub

            ' get the text box's client rectangle and convert it to
            ' a RectangleF object
            Dim clientRect As RectangleF
            ' GetWindowRect gives the bounds in screen coordinates; only width and height are
            ' kept, because the window DC obtained below has its origin at the window's own
            ' top-left corner.
            Win32API.GetWindowRect(Me.Handle, rect)
            With rect
                ' This height also centres the dimmed text: for a 17-pixel window and a 15-pixel
                ' text height the string starts at y = (17 - 15) / 2 - 1 = 0, and at x = -2.
                clientRect = New RectangleF(0.0F, 0.0F, .Right - .Left, .Bottom - .Top)
            End With

            ' get the text box's device context
            hdc = Win32API.GetWindowDC(Me.Handle)

            ' create a graphics object from the device context
            graph = Graphics.FromHdc(hdc)

            ' fill the client rectangle using a color from the system palette
            graph.FillRectangle(SystemBrushes.Window, clientRect)

            ' draw the text from the parent combobox, only if the 
            ' combobox has non-blank text
            If Not mctlComboBox.Text = String.Empty Then
                ' draw the text from the parent combobox 
                graph.DrawString(mctlComboBox.Text, mctlComboBox.Font, SystemBrushes.ControlDark, _
                    -2.0F, (clientRect.Height - graph.MeasureString(mctlComboBox.Text, mctlComboBox.Font).Height) / 2.0F - 1.0F)
            End If

            ' dispose of the graphics object
            graph.Dispose()
            ' The Graphics built on the device context has been disposed before ReleaseDC below,
            ' so it is gone before the context is given back.
            graph = Nothing

            ' release the device context
            Win32API.ReleaseDC(Me.Handle, hdc)
        End Sub

    End Class

    ''' <summary>
    ''' Runs again whenever the handle is recreated, so a fresh EditControlWindow is attached to the
    ''' new edit child each time.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)

        ' instantiate a window object to handle the text box 
        mnwEdtCtl = New EditControlWindow(Me)
    End Sub

    ''' <summary>
    ''' Focus and mouse entry or exit change whether WndProc picks the highlight color, so this and
    ''' the next three overrides only request a repaint, and only while highlighting is on.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If mblnHighlight Then
            Invalidate()
        End If
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        If mblnHighlight Then
            Invalidate()
        End If
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        If mblnHighlight Then
            Invalidate()
        End If
    End Sub
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        If mblnHighlight Then
            Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' A new selection can change the text and the arrow that WndProc draws, so a repaint is
    ''' requested under the same flag.
    ''' </summary>
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        If mblnHighlight Then
            Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' DroppedDown is read before the base call so the test reflects whether the list was open when
    ''' the key arrived; a carriage return (13) or escape (27) typed into an open list then forces a
    ''' repaint, since the arrow color depends on DroppedDown.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim blnDroppedDown As Boolean
        blnDroppedDown = DroppedDown
        MyBase.OnKeyPress(e)
        If blnDroppedDown Then
            If Not mblnHighlight Then Exit Sub
            Select Case Asc(e.KeyChar)
                Case 13, 27
                    Invalidate()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Draws over the entire client area after every WM_PAINT through CreateGraphics, replacing
    ''' what Windows painted there with the custom border and button.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        ' if this is NOT a WM_PAINT message, exit
        If (Not m.Msg = &HF) Then Exit Sub
        Dim blnHighlight As Boolean
        Dim objPen As Pen
        ' MousePosition is in screen coordinates, and PointToClient converts it so that the hover
        ' test compares it with the client rectangle; in design mode the border never highlights.
        If Not Me.DesignMode Then
            If mblnHighlight Then
                If Me.Enabled Then
                    If Me.Focused OrElse Me.ClientRectangle.Contains(Me.PointToClient(MousePosition)) Then
                        blnHighlight = True
                    End If
                End If
            End If
        End If
        If blnHighlight Then
            objPen = New Pen(mclrHighlight)
        Else
            objPen = New Pen(mclrBorder)
        End If
        Dim g As Graphics = Me.CreateGraphics
        g.FillRectangle(SystemBrushes.Window, ClientRectangle)
        ' Width - 1 and Height - 1 keep the right and bottom edges of the one-pixel border inside
        ' the control.
        g.DrawRectangle(objPen, 0, 0, Me.Width - 1, Me.Height - 1)
        If Me.DropDownStyle <> ComboBoxStyle.Simple Then
            ' The button is the rightmost 13 pixels. For Width 120 and Height 21: intRight = 107,
            ' the separator runs at x = 106, y = (21 - 4) / 2 = 8.5, and the arrow corners are
            ' (109, 8.5), (117, 8.5) and (113, 12.5), a downward triangle 8 wide and 4 tall.
            Dim intRight As Single = Me.Width - 13
            g.DrawLine(objPen, intRight - 1, 0, intRight - 1, Me.Height)
            Dim y As Single = (Me.Height - 4) / 2

            Dim apt() As PointF = {New PointF(intRight + 2, y), _
                                   New PointF(intRight + 10, y), _
                                   New PointF(intRight + 6, y + 4)}
            ' The 12-pixel button rectangle starts one pixel below the top border and ends one
            ' pixel above the bottom border.
            Dim rect As New RectangleF(intRight, 1, _
                                       12, Me.Height - 2)
            If blnHighlight Then
                Dim bld As New Drawing2D.Blend()
                bld.Positions = New Single() {0.0F, 1.0F}
                ' Both factors are 0.7, so every point is 70 percent Window color and 30 percent
                ' Highlight: the button is a flat tint rather than a visible gradient.
                bld.Factors = New Single() {0.7F, 0.7F}
                Dim objBrush As Drawing2D.LinearGradientBrush = _
                    New Drawing2D.LinearGradientBrush( _
                    rect, SystemColors.Highlight, _
                    SystemColors.Window, 0.0F)
                objBrush.Blend = bld
                g.FillRectangle(objBrush, rect)
                objBrush.Dispose()
                ' While the list is open and has items, the arrow is drawn in the Window color on
                ' the tint; an open but empty list keeps the dark arrow.
                If Me.DroppedDown AndAlso (Me.Items.Count > 0) Then
                    g.FillPolygon(SystemBrushes.Window, apt)
                Else
                    g.FillPolygon(SystemBrushes.ControlDarkDark, apt)
                End If
            Else
                g.FillRectangle(SystemBrushes.Control, rect)
                If Me.Enabled Then
                    g.FillPolygon(SystemBrushes.ControlDarkDark, apt)
                Else
                    g.FillPolygon(SystemBrushes.ControlDark, apt)
                End If
            End If
            ' For DropDownList the fill above covered the text that the base painting drew, so it
            ' is drawn again, dimmed when disabled, at x = 1 and centred vertically.
            If Me.DropDownStyle = ComboBoxStyle.DropDownList And Me.Text <> String.Empty Then
                Dim sbr As Brush
                If Me.Enabled Then
                    sbr = SystemBrushes.ControlText
                Else
                    sbr = SystemBrushes.ControlDark
                End If
                g.DrawString(Me.Text, Me.Font, sbr, 1, (Me.Height - g.MeasureString(Me.Text, Me.Font).Height) / 2)
            End If
        End If
        ' The Graphics and Pen are created on each paint and disposed here; the system brushes are
        ' shared and are left alone.
        g.Dispose()
        g = Nothing
        objPen.Dispose()
    End Sub
#Region " Public Properties "
    <DefaultValue(True), Category("Behavior")> _
    <Description("Indicates whether the control will have its border " & _
      "highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True.")> _
    Public Property HighlightBorder() As Boolean
        Get
            Return mblnHighlight
        End Get
        Set(ByVal Value As Boolean)
            ' Setting the current value returns without a repaint; in design mode the new value is
            ' stored but no repaint is requested.
            If Value = mblnHighlight Then Exit Property
            mblnHighlight = Value
            If Not Me.DesignMode Then
                Invalidate()
            End If
        End Set
    End Property

    <Category("Appearance")> _
    <Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color
        Get
            Return mclrHighlight
        End Get
        Set(ByVal Value As Color)
            ' A new color repaints only at run time and only while highlighting is on, since
            ' otherwise this color is never drawn.
            If Value.Equals(mclrHighlight) Then Exit Property
            mclrHighlight = Value
            If Not Me.DesignMode Then
                If mblnHighlight Then Invalidate()
            End If
        End Set
    End Property
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never)> _
    Public Function ShouldSerializeHighlightColor() As Boolean
        ' The designer calls this by naming convention and writes HighlightColor only when it
        ' differs from the RoyalBlue default.
        Return Not mclrHighlight.Equals(Color.RoyalBlue)
    End Function
    <Category("Appearance")> _
    <Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get
            Return mclrBorder
        End Get
        Set(ByVal Value As Color)
            ' Unlike the highlight setters, this repaints in design mode too, so the designer
            ' surface shows the new border.
            If Value.Equals(mclrBorder) Then Exit Property
            mclrBorder = Value
            Invalidate()
        End Set
    End Property
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never)> _
    Public Function ShouldSerializeBorderColor() As Boolean
        Return Not mclrBorder.Equals(Color.LightGray)
    End Function
#End Region

End Class
