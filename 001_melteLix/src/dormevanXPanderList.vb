Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Scrolling list of child controls on a background shaded from BackColorLight at the top to
''' BackColorDark at the bottom. Children that are not docked are stacked one under the other, each
''' as wide as the list, in the order that docking to the top gives (the child added last on top);
''' docked children lay out as usual. With AutoScroll, a scroll bar appears when the children are
''' taller than the list.
''' </summary>
Public Class dormevanXPanderList
    Inherits Panel

    Private mclrDark As Color = SystemColors.ControlDark
    Private mclrLight As Color = SystemColors.ControlLight

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    <Category("Appearance"), Description("Colour at the bottom of the background.")> _
    Public Property BackColorDark() As Color
        Get
            Return mclrDark
        End Get
        Set(ByVal value As Color)
            mclrDark = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Colour at the top of the background.")> _
    Public Property BackColorLight() As Color
        Get
            Return mclrLight
        End Get
        Set(ByVal value As Color)
            mclrLight = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If ClientRectangle.Width <= 0 OrElse ClientRectangle.Height <= 0 Then Return
        Using br As New LinearGradientBrush(ClientRectangle, mclrLight, mclrDark, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(br, ClientRectangle)
        End Using
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        ' The stack is built from the end of Controls, as docking to the top does. Positions follow
        ' the scroll position. While the list itself is hidden every child reads as hidden, so all
        ' of them are placed.
        Dim intTop As Integer = AutoScrollPosition.Y
        For i As Integer = Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = Controls(i)
            If ctl.Dock = DockStyle.None AndAlso (ctl.Visible OrElse Not Visible) Then
                ctl.SetBounds(0, intTop, ClientSize.Width, ctl.Height)
                intTop += ctl.Height
            End If
        Next
    End Sub

End Class
