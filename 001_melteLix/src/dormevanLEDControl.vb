' Draws one seven-segment style digit from 0 to 9, or a colon for the value 10, on a custom
' Windows Forms control. The value sits in one field behind the Number property, which ignores
' out-of-range input and invalidates the control on every accepted set. The framework then calls
' OnPaint, which hands the stored value to DrawNumber. DrawNumber computes every segment from the
' current Width and Height, and ResizeRedraw makes a resize repaint the glyph at the new scale.
' Inrease steps the digit upward and wraps from 9 back to 0.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Windows.Forms


''' <summary>
''' A user control that shows a single glyph. All of its drawing is done in OnPaint from the Number
''' value, the ForeColor and the current size.
''' </summary>
Public Class dormevanLEDControl

    ''' <summary>
    ''' Sets the glyph colour and the redraw style once the control is built. After that, appearance
    ''' changes only through Number, ForeColor or a new size.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me.ForeColor = Color.LightBlue
        ' Without ResizeRedraw, a resize would repaint only the newly exposed area. Because the
        ' segment coordinates depend on Width and Height, the old glyph would then stay drawn at
        ' the old scale.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' Backing field read by OnPaint. It is only ever assigned through the Number setter, so it
    ''' always stays within 0..10.
    ''' </summary>
    Private mNumber As Integer = 0  ''default numberfigure
    ''' <summary>
    ''' Valid values are 0 to 9 for digits and 10 for the colon. Any other value is dropped
    ''' silently: no exception is thrown and no repaint happens.
    ''' </summary>
    Public Property Number() As Integer
        Get
            Return mNumber
        End Get
        Set(ByVal value As Integer)
            ''0-9 and the colon (10) may be displayed
            If value < 0 Or value >= 11 Then
                ' Leaving here keeps the old value and skips Invalidate. For example, setting -1
                ' or 11 leaves both the display and mNumber unchanged.
                Exit Property
            End If
            'changing
            Dim oldVal As Integer = mNumber
            mNumber = value
            ' Only marks the control for repainting. The actual drawing happens later, when
            ' OnPaint runs.
            Me.Invalidate()
        End Set
    End Property
    ''increase the number and redraw
    Public Sub Inrease()
        ' The value 9 wraps to 0. For 10 (the colon), 10 + 1 = 11 is rejected by the setter, so
        ' calling Inrease while the colon is shown leaves it unchanged.
        If (Number <> 9) Then
            ' Goes through the property rather than the field, so the range check and the
            ' Invalidate call both apply.
            Number += 1
        Else
            Number = 0
        End If
    End Sub
    ''override onpaint
    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        ' The base paint runs first, and the segments are then drawn on top of it with the
        ' Graphics object supplied for this paint pass.
        MyBase.OnPaint(pe)
        Dim g As Graphics = pe.Graphics
        ' Reads the field directly. It needs no range check, because the setter only ever stores
        ' values from 0 to 10.
        DrawNumber(g, mNumber)
    End Sub
    ''drawNumber
    Private Sub DrawNumber(ByVal g As Graphics, ByVal num As Integer)
        ' One-pixel pen in the current ForeColor, shared by every segment. A change to ForeColor
        ' shows up on the next paint.
        Dim p As New Pen(ForeColor)
        Select Case num
            Case 0
                ' Each segment is three parallel one-pixel lines, and the centre line is one pixel
                ' longer at each end, which gives the bar pointed ends. At the default 32x32, the
                ' top bar covers rows 2 to 4: x runs from 5 to 27 on rows 2 and 4, and from 4 to
                ' 28 on row 3. The bottom bar mirrors it on rows Height-4 to Height-2.
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)
                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)


                ' Upper-left vertical bar on columns 2 to 4. At height 32, Height \ 2 is 16, so
                ' the outer lines run from y 5 to 14 and the centre line from 4 to 15. This stops
                ' just short of the middle bar on rows 15 to 17.
                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                ' Upper-right bar. It mirrors the left bar by measuring the columns from Width,
                ' using Width-4 to Width-2.
                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)


                ' Lower-right bar. It starts at Height \ 2 + 2, which is 18 at height 32, and ends
                ' at Height-5, leaving a gap above the bottom bar.
                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)


                ' Lower-left bar. Together with the five bars above it, this completes 0: six
                ' segments with no middle bar.
                g.DrawLine(p, 2, Height \ 2 + 2, 2, Height - 5)
                g.DrawLine(p, 3, Height \ 2 + 1, 3, Height - 4)
                g.DrawLine(p, 4, Height \ 2 + 2, 4, Height - 5)
            ' For 1, only the two right-hand bars are drawn.
            Case 1
                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)

                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)
            ' For 2, the top, middle and bottom bars are drawn with the upper-right and lower-left
            ' verticals.
            Case 2
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                ' Middle bar on rows Height \ 2 - 1 to Height \ 2 + 1, which is rows 15 to 17 at
                ' height 32. The centre row again extends one pixel further at each end.
                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)

                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)

                g.DrawLine(p, 2, Height \ 2 + 2, 2, Height - 5)
                g.DrawLine(p, 3, Height \ 2 + 1, 3, Height - 4)
                g.DrawLine(p, 4, Height \ 2 + 2, 4, Height - 5)
            Case 3
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)


                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)

                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)
            ' For 4, the middle bar is drawn with both upper verticals and the lower-right one,
            ' and there is no top or bottom bar.
            Case 4
                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)
            Case 5
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)


                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)
            Case 6
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)


                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)

                g.DrawLine(p, 2, Height \ 2 + 2, 2, Height - 5)
                g.DrawLine(p, 3, Height \ 2 + 1, 3, Height - 4)
                g.DrawLine(p, 4, Height \ 2 + 2, 4, Height - 5)
            ' For 7, only the top bar and the two right-hand verticals are drawn.
            Case 7
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)


                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)

            ' For 8, all seven bars are drawn. The cases repeat the same coordinates, so moving
            ' one segment means editing it in every case that uses it.
            Case 8
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)

                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)

                g.DrawLine(p, 2, Height \ 2 + 2, 2, Height - 5)
                g.DrawLine(p, 3, Height \ 2 + 1, 3, Height - 4)
                g.DrawLine(p, 4, Height \ 2 + 2, 4, Height - 5)
            ' For 9, every bar is drawn except the lower-left one.
            Case 9
                g.DrawLine(p, 5, 2, Width - 5, 2)
                g.DrawLine(p, 4, 3, Width - 4, 3)
                g.DrawLine(p, 5, 4, Width - 5, 4)

                g.DrawLine(p, 5, Height \ 2 - 1, Width - 5, Height \ 2 - 1)
                g.DrawLine(p, 4, Height \ 2, Width - 4, Height \ 2)
                g.DrawLine(p, 5, Height \ 2 + 1, Width - 5, Height \ 2 + 1)


                g.DrawLine(p, 5, Height - 4, Width - 5, Height - 4)
                g.DrawLine(p, 4, Height - 3, Width - 4, Height - 3)
                g.DrawLine(p, 5, Height - 2, Width - 5, Height - 2)

                g.DrawLine(p, 2, 5, 2, Height \ 2 - 2)
                g.DrawLine(p, 3, 4, 3, Height \ 2 - 1)
                g.DrawLine(p, 4, 5, 4, Height \ 2 - 2)


                g.DrawLine(p, Width - 4, 5, Width - 4, Height \ 2 - 2)
                g.DrawLine(p, Width - 3, 4, Width - 3, Height \ 2 - 1)
                g.DrawLine(p, Width - 2, 5, Width - 2, Height \ 2 - 2)


                g.DrawLine(p, Width - 2, Height \ 2 + 2, Width - 2, Height - 5)
                g.DrawLine(p, Width - 3, Height \ 2 + 1, Width - 3, Height - 4)
                g.DrawLine(p, Width - 4, Height \ 2 + 2, Width - 4, Height - 5)
            ' For the colon, a separate two-pixel-wide pen draws two small squares centred on the
            ' control's width. This pen is disposed inside the case because it is created only
            ' here.
            Case 10
                Dim p2 As New Pen(ForeColor, 2)
                ' Upper dot near a quarter of the height. At 32x32, this rectangle starts at x 15,
                ' y 6 and is 2x2.
                g.DrawRectangle(p2, Width \ 2 - 1, Height \ 4 - 2, 2, 2)
                ' Lower dot near three quarters of the height. In VB, \ binds looser than *, so
                ' this is (3 * Height) \ 4: at height 32 that is 96 \ 4 = 24, minus 2 gives y 22.
                g.DrawRectangle(p2, Width \ 2 - 1, (3 * Height \ 4) - 2, 2, 2)
                p2.Dispose()
        End Select
        ' The shared pen is released after whichever case ran. This also covers the colon case,
        ' which does not draw with p.
        p.Dispose()


    End Sub

    ''our default Size
    Protected Overrides ReadOnly Property DefaultSize() As Size
        Get
            ' Size the control gets when none is given explicitly: 32x32, which is the size used
            ' in the worked pixel examples above.
            Dim s As Size = New Size(32, 32)
            Return s
        End Get
    End Property

End Class
