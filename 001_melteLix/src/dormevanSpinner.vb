Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Whole-number spinner: the value in the middle of a box with rounded corners (radius Curvature),
''' a left arrow button that takes Increment off and a right arrow button that adds it. The mouse
''' wheel and the arrow keys step too. Value always stays within Minimum..Maximum, and ValueChanged
''' is raised only when it really changes.
''' </summary>
<DefaultEvent("ValueChanged")> _
Public Class dormevanSpinner
    Inherits UserControl

    Private mintValue As Integer = 0
    Private mintMinimum As Integer = 0
    Private mintMaximum As Integer = 100
    Private mintIncrement As Integer = 1
    Private mintCurvature As Integer = 0

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
    End Sub

#Region " Properties "
    <Category("Behavior"), DefaultValue(0)> _
    Public Property Value() As Integer
        Get
            Return mintValue
        End Get
        Set(ByVal value As Integer)
            value = Math.Max(mintMinimum, Math.Min(mintMaximum, value))
            If value = mintValue Then Return
            mintValue = value
            Invalidate()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>A Minimum above Maximum raises Maximum to it; Value is kept within the range.</summary>
    <Category("Behavior"), DefaultValue(0)> _
    Public Property Minimum() As Integer
        Get
            Return mintMinimum
        End Get
        Set(ByVal value As Integer)
            mintMinimum = value
            If mintMaximum < value Then mintMaximum = value
            Me.Value = mintValue
            Invalidate()
        End Set
    End Property

    ''' <summary>A Maximum below Minimum lowers Minimum to it; Value is kept within the range.</summary>
    <Category("Behavior"), DefaultValue(100)> _
    Public Property Maximum() As Integer
        Get
            Return mintMaximum
        End Get
        Set(ByVal value As Integer)
            mintMaximum = value
            If mintMinimum > value Then mintMinimum = value
            Me.Value = mintValue
            Invalidate()
        End Set
    End Property

    <Category("Behavior"), DefaultValue(1), Description("Amount added or taken off by one step.")> _
    Public Property Increment() As Integer
        Get
            Return mintIncrement
        End Get
        Set(ByVal value As Integer)
            mintIncrement = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(0), Description("Radius in pixels of the rounded corners.")> _
    Public Property Curvature() As Integer
        Get
            Return mintCurvature
        End Get
        Set(ByVal value As Integer)
            mintCurvature = Math.Max(0, value)
            Invalidate()
        End Set
    End Property
#End Region

#Region " Stepping "
    ''' <summary>Width of each arrow button: the height of the box, at most a third of its width.</summary>
    Private ReadOnly Property ButtonWidth() As Integer
        Get
            Return Math.Min(ClientSize.Height, ClientSize.Width \ 3)
        End Get
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button <> MouseButtons.Left Then Return
        Focus()
        If e.X < ButtonWidth Then
            Value = mintValue - mintIncrement
        ElseIf e.X >= ClientSize.Width - ButtonWidth Then
            Value = mintValue + mintIncrement
        End If
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        Value = mintValue + Math.Sign(e.Delta) * mintIncrement
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        Select Case e.KeyCode
            Case Keys.Up, Keys.Right
                Value = mintValue + mintIncrement
            Case Keys.Down, Keys.Left
                Value = mintValue - mintIncrement
        End Select
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
#End Region

#Region " Painting "
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim r As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        If r.Width <= 0 OrElse r.Height <= 0 Then Return
        Dim bw As Integer = ButtonWidth
        Dim d As Integer = Math.Min(mintCurvature * 2, Math.Min(r.Width, r.Height))
        g.SmoothingMode = SmoothingMode.AntiAlias

        Using path As New GraphicsPath
            If d > 0 Then
                path.AddArc(r.X, r.Y, d, d, 180, 90)
                path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
            Else
                path.AddRectangle(r)
            End If
            g.FillPath(SystemBrushes.Window, path)
            ' The two buttons share the box's outline at their outer ends.
            g.SetClip(path)
            g.FillRectangle(SystemBrushes.Control, 0, 0, bw, ClientSize.Height)
            g.FillRectangle(SystemBrushes.Control, ClientSize.Width - bw, 0, bw, ClientSize.Height)
            g.ResetClip()
            Dim clrLine As Color = If(Focused, SystemColors.Highlight, SystemColors.ControlDark)
            Using pen As New Pen(clrLine)
                g.DrawPath(pen, path)
                g.DrawLine(pen, bw, 0, bw, r.Bottom)
                g.DrawLine(pen, r.Right - bw, 0, r.Right - bw, r.Bottom)
            End Using
        End Using

        Dim brArrow As Brush = If(Enabled, SystemBrushes.ControlDarkDark, SystemBrushes.ControlDark)
        Dim intArrow As Integer = Math.Max(2, bw \ 5)
        ArrowGlyph.DrawArrow(g, brArrow, New Point(bw \ 2, ClientSize.Height \ 2), ArrowDirection.Left, intArrow)
        ArrowGlyph.DrawArrow(g, brArrow, New Point(ClientSize.Width - bw \ 2 - 1, ClientSize.Height \ 2), ArrowDirection.Right, intArrow)

        Dim rText As New Rectangle(bw + 1, 0, Math.Max(0, ClientSize.Width - 2 * bw - 2), ClientSize.Height)
        TextRenderer.DrawText(g, mintValue.ToString, Font, rText, If(Enabled, ForeColor, SystemColors.GrayText), _
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
    End Sub
#End Region

End Class
