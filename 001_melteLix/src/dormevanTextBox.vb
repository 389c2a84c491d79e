Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Design
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class dormevanTextBox
    Inherits TextBox

    ''' <summary> field to hold the HighlightBorder property value </summary>
    Private mblnHighlight As Boolean = True

    ''' <summary> field to hold the HighlightColor property value </summary>
    Private mclrHighlight As Color = Color.RoyalBlue

    ''' <summary> field to hold the BorderColor property value </summary>
    Private mclrBorder As Color = Color.LightGray
    Private bReadOnly As Boolean = False
    Private bChange As Boolean = True

    ''' <summary> updates the control as required when the mouse pointer moves
    ''' onto the control's client area </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        ' Repaint so the border highlight follows the mouse on and off the control.
        If mblnHighlight Then Invalidate()
    End Sub

    ''' <summary> updates the control as required when the mouse pointer leaves
    ''' the control's client area </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)

        ' call the base method
        MyBase.OnMouseLeave(e)

        ' update if required
        If mblnHighlight Then Invalidate()
    End Sub

    ''' <summary> updates the control as required when the control loses focus </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)

        ' call the base method
        MyBase.OnLostFocus(e)

        ' update if necessary
        If mblnHighlight Then Invalidate()

    End Sub

    ''' <summary> updates the control as required when the control receives focus </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)

        ' call the base method
        MyBase.OnGotFocus(e)

        ' update if necessary
        If mblnHighlight Then Invalidate()

    End Sub

    ''' <summary> overrides the window procedure to handle the WM_PAINT message 
    '''  over system messages </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        ' let system process the message
        MyBase.WndProc(m)

        ' only paint if we receive a WM_PAINT message
        If m.Msg <> 15 Then Return

        ' get the window rectangle from Windows
        Dim rect As New Win32API.RECT
        ' GetWindowRect gives screen coordinates of the whole window, border included, so only its
        ' width and height are used below.
        Win32API.GetWindowRect(Handle, rect)

        ' we will be painting using a client point system (0,0 
        '  is a the top left of the control) so offset the 
        '  rectangle to always start from the top left of the control
        Dim rectF As New RectangleF(0, 0, (rect.Right - rect.Left), (rect.Bottom - rect.Top))

        ' obtain a pointer to a device context that allows us to paint
        '  over the window borders
        Dim ptrDC As IntPtr = Win32API.GetWindowDC(Handle)

        ' create a solid brush for the background
        Dim bkgrnd As Brush = Brushes.White
        ' The fill uses BackColor, so the initial Brushes.White is never painted.
        bkgrnd = New SolidBrush(BackColor)

        Dim border As Pen

        ' create a graphics device from this window

        Dim gr As Graphics = Graphics.FromHdc(ptrDC)

        ' whether to highlight the control
        Dim highlight As Boolean = (Not DesignMode AndAlso mblnHighlight AndAlso (Focused OrElse ClientRectangle.Contains(PointToClient(MousePosition))))

        ' if disabled or read-only, paint the background with a solid
        '  brush, otherwise use transparent 
        If [ReadOnly] OrElse Not Enabled Then
            ' The whole window rectangle is filled, border area included, so the text drawn next
            ' replaces whatever the base paint left there.
            gr.FillRectangle(bkgrnd, rectF)

            ' draw the control's text if it has any
            If Text <> String.Empty Then
                Dim sf As New StringFormat
                ' Vertical centring applies only to a single-line AutoSize box; otherwise text
                ' starts at the top.
                If Not Multiline AndAlso AutoSize Then sf.LineAlignment = StringAlignment.Center
                Select Case TextAlign
                    Case HorizontalAlignment.Center
                        sf.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Right
                        sf.Alignment = StringAlignment.Far
                End Select

                ' obtain text to draw
                Dim Ttxt As String
                ' A masked single-line box draws one PasswordChar per character, e.g. a
                ' 3-character Text gives 3 mask characters; ChrW(0) means no mask.
                If Multiline OrElse PasswordChar = ChrW(0) Then
                    Ttxt = Text
                Else : Ttxt = New String(PasswordChar, Text.Length)
                End If

                ' draw text
                If [ReadOnly] AndAlso Enabled Then
                    ' Read-only but enabled draws in ForeColor and can highlight; disabled draws
                    ' in ControlDark and always gets the plain border.
                    Dim bshForeColor As New SolidBrush(ForeColor)
                    gr.DrawString(Ttxt, Font, bshForeColor, rectF, sf)
                    bshForeColor.Dispose()

                    ' set highlight or border color accordingly
                    If highlight Then
                        border = New Pen(mclrHighlight)
                    Else
                        border = New Pen(mclrBorder)
                    End If
                Else
                    gr.DrawString(Ttxt, Font, SystemBrushes.ControlDark, rectF, sf)

                    ' set border color accordingly
                    border = New Pen(mclrBorder)
                End If

                ' dispose string format
                sf.Dispose()

            Else
                ' Read-only or disabled with no text always gets the plain border, never the
                ' highlight.
                border = New Pen(mclrBorder)
            End If
        Else

            ' set border color to background color and draw rectangle
            '   to paint over client area (clear it)
            border = New Pen(BackColor)
            ' A BackColor ring inset by one pixel covers the area just inside the outer border;
            ' for a window 100 wide it spans x 1 to 98.
            gr.DrawRectangle(border, 1, 1, (rectF.Width - 3), (rectF.Height - 3))
            border.Dispose()

            ' set highlight or border color accordingly
            If highlight Then
                border = New Pen(mclrHighlight)
            Else
                border = New Pen(mclrBorder)
            End If
        End If

        ' draw the control's border
        gr.DrawRectangle(border, 0, 0, (rectF.Width - 1), (rectF.Height - 1))

        ' dispose pen and graphics
        border.Dispose()
        bkgrnd.Dispose()
        ' The Graphics wraps the window DC, so it is disposed before the DC is released.
        gr.Dispose()
        gr = Nothing

        ' release pointer to device context
        Win32API.ReleaseDC(Handle, ptrDC)

    End Sub

    ''' <summary> indicates whether the control will have its border highlighted 
    ''' when it receives focus or the mouse enters its client area </summary>
    <Category("Behavior"), DefaultValue(True)> _
    <Description("Indicates whether the control will have its border highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True.")> _
    Public Property HighlightBorder() As Boolean
        Get
            Return mblnHighlight
        End Get
        Set(ByVal value As Boolean)

            ' do nothing if value hasn't actually changed
            If value = mblnHighlight Then Return

            mblnHighlight = value
            ' The designer surface is not repainted for this change.
            If Not DesignMode Then Invalidate()
        End Set
    End Property

    ''' <summary> sets the color of the border when the control is highlighted, 
    ''' i.e. when it gets focus or the mouse pointer enters the control's 
    ''' client rectangle </summary>
    <Category("Appearance")> _
    <Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color
        Get
            Return mclrHighlight
        End Get
        Set(ByVal value As Color)

            ' do nothing if value hasn't actually changed
            If value.Equals(mclrHighlight) Then Return

            mclrHighlight = value
            ' A new highlight color only matters when highlighting is on, so no repaint otherwise.
            If Not DesignMode AndAlso mblnHighlight Then Invalidate()
        End Set
    End Property
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeHighlightColor() As Boolean
        ' The designer writes HighlightColor to code only when it differs from
        ' RoyalBlue, the field's starting value.
        Return Not mclrHighlight.Equals(Color.RoyalBlue)
    End Function

    ''' <summary> sets the color of the control's border </summary>
    <Category("Appearance")> _
    <Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get
            Return mclrBorder
        End Get
        Set(ByVal value As Color)

            ' do nothing if value hasn't actually changed
            If value.Equals(mclrBorder) Then Return

            mclrBorder = value
            Invalidate()
        End Set
    End Property
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeBorderColor() As Boolean
        ' The designer writes BorderColor to code only when it differs from
        ' LightGray, the field's starting value.
        Return Not mclrBorder.Equals(Color.LightGray)
    End Function

    ''' <summary> hide the BorderStyle property from the PropertyGrid </summary>
    <Browsable(False)> _
    Public Overloads ReadOnly Property BorderStyle() As BorderStyle
        Get
            ' Read-only here, since WndProc draws its own border over the window.
            Return MyBase.BorderStyle
        End Get
    End Property

    ''' <summary> set the control's default styles </summary>
    Private Sub SetDefaultControlStyles()

        ' A failing SetStyle is skipped, so the second style is still set if the first fails.
        On Error Resume Next

        ' set the control for manual painting
        SetStyle(ControlStyles.UserPaint, True)

        ' allow a transparent background color
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)

    End Sub
End Class
