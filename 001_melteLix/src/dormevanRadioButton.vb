' Extends RadioButton by drawing an 11-pixel circle over the check glyph after each WM_PAINT. The
' circle uses HighlightColor while the control is focused or under the mouse, and BorderColor
' otherwise. The property setters store the colors and the highlight flag and invalidate the
' control to trigger a repaint. The ShouldSerialize functions let the designer skip values left at
' their defaults.
Imports System.ComponentModel
Imports System.Drawing

Public Class dormevanRadioButton
     Inherits RadioButton


    ''' <summary>
    ''' Shares its name with the inherited event and hides it for code that uses this type.
    ''' OnMouseEnter raises the base event through MyBase and then this one.
    ''' </summary>
    Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Invalidating makes WndProc redraw the circle in the highlight color.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If mblnHighlight Then
            Me.Invalidate()
        End If
        RaiseEvent MouseEnter(Me, e)
    End Sub

    ''' <summary>
    ''' The base class paints first, so the circle is drawn on top of the standard glyph.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        Dim xCoord As Single
        Dim yCoord As Single

        MyBase.WndProc(m)

        ' &HF is WM_PAINT; every other message only gets base handling.
        If (Not (m.Msg = &HF)) Then

            Return

        End If

        Dim pn As Pen
        Dim gr As Graphics
        Dim r As Rectangle

        ' Vertical position: 2 for top alignments, 12 above the bottom for bottom alignments, and
        ' centred otherwise. For example, Height 23 gives (23-13)/2 = 5 and Height 24 gives 6.
        Select Case CheckAlign
            Case System.Drawing.ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                yCoord = 2
            Case System.Drawing.ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                r = Me.ClientRectangle
                yCoord = r.Bottom - 12
            Case Else
                If System.Math.IEEERemainder(Height, 2) <> 0 Then
                    yCoord = (Height - 13) / 2
                Else
                    yCoord = (Height - 12) / 2
                End If
        End Select

        ' Left alignments match no case, so xCoord stays 0. Centred uses the same odd/even rule as
        ' above, and right alignments sit 12 pixels from the right edge.
        Select Case CheckAlign
            Case System.Drawing.ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                If System.Math.IEEERemainder(Me.Width, 2) <> 0 Then
                    xCoord = (Me.Width - 13) / 2
                Else
                    xCoord = (Me.Width - 12) / 2
                End If
            Case System.Drawing.ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                xCoord = Me.Width - 12
        End Select

        ' The border color is used in design mode or when highlighting is off. At run time, focus
        ' or a mouse pointer inside ClientRectangle selects the highlight color.
        If (Not (Me.DesignMode) AndAlso mblnHighlight) Then


            If Not (Me.Focused) Then

                r = Me.ClientRectangle
                If Not r.Contains(Me.PointToClient(Control.MousePosition)) Then

                    pn = New Pen(mclrBorder)
                Else
                    pn = New Pen(mclrHighlight)

                End If
            Else
                pn = New Pen(mclrHighlight)
            End If
        Else
            pn = New Pen(mclrBorder)
        End If

        ' A new Graphics and Pen are created on each paint, so both are disposed here.
        gr = Me.CreateGraphics
        gr.DrawEllipse(pn, xCoord, yCoord, 11, 11)

        gr.Dispose()
        gr = Nothing
        pn.Dispose()


    End Sub
    Private mblnHighlight As Boolean
    Private mclrHighlight As Color = Color.RoyalBlue
    Private mclrBorder As Color = Color.LightGray
    ''' <summary>
    ''' Sets the same values as the field initializers, except the border color, which becomes
    ''' ControlDark.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        mblnHighlight = True
        mclrHighlight = Color.RoyalBlue
        ' BorderColor is serialized whenever it is not this ControlDark default.
        mclrBorder = SystemColors.ControlDark

        '###############################################################################################
        'MOTIVO:  hay que poner la propiedad Flatstyle a Flat para que el Highlight pueda verse en 
        '         Windows XP cuando se ha desactivado la visualización de estilos.
        '###############################################################################################
        Me.FlatStyle = Windows.Forms.FlatStyle.Flat


    End Sub


    ''' <summary>
    ''' Ignores unchanged values and repaints only outside design mode.
    ''' </summary>
    <Category("Behavior"), DefaultValue(True), Description("Indicates whether the control will have its border highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True.")> _
    Public Property HighlightBorder() As Boolean
        Get

            Return mblnHighlight

        End Get
        Set(ByVal value As Boolean)

            If (mblnHighlight = value) Then

                Return

            End If
            mblnHighlight = value
            If Not (Me.DesignMode) Then

                Me.Invalidate()

            End If

        End Set
    End Property

    ''' <summary>
    ''' Repaints only at run time and only when highlighting is enabled, because otherwise this
    ''' color is not drawn.
    ''' </summary>
    <Category("Appearance"), Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
    Public Property HighlightColor() As Color
        Get

            Return mclrHighlight

        End Get
        Set(ByVal value As Color)

            If ((value.Equals(mclrHighlight))) Then

                Return

            End If
            mclrHighlight = value
            If Not (Me.DesignMode) Then

                If mblnHighlight Then

                    Me.Invalidate()

                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' The designer finds this method by its name; there is no DefaultValue attribute on
    ''' HighlightColor, so it decides when the value is written.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never)> _
            Function ShouldSerializeHighlightColor() As Boolean

        ' Only serialize if it has been set to something other than RoyalBlue.

        Return Not (mclrHighlight.Equals(Color.RoyalBlue))

    End Function

    ''' <summary>
    ''' Unlike the other setters, this one invalidates even in design mode.
    ''' </summary>
    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get

            Return mclrBorder

        End Get
        Set(ByVal value As Color)

            If ((value.Equals(mclrBorder))) Then

                Return

            End If
            mclrBorder = value
            Me.Invalidate()

        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Function ShouldSerializeBorderColor() As Boolean

        ' Only serialize if it has been set to something other than ControlDark.

        Return Not (mclrBorder.Equals(SystemColors.ControlDark))

    End Function

End Class
