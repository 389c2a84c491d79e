Imports System.ComponentModel

''' <summary>
''' Splitter with a grip in its middle. A click on the grip hides ControlToHide (the control the
''' splitter resizes) and a second click shows it again at its former size; with UseAnimations the
''' control shrinks or grows by AnimationStep pixels every AnimationDelay milliseconds. With
''' ExpandParentForm the form gives back (or takes) the control's room, so the rest keeps its size.
''' Elsewhere the splitter drags as usual, except while collapsed.
''' </summary>
<Designer(GetType(vsCollapsibleSplitterDesigner))> _
Public Class dormevanCollapsibleSplitter
    Inherits Splitter

    Private Const GRIP_LENGTH As Integer = 115

    Private mControlToHide As Control
    Private mintAnimationDelay As Integer = 20
    Private mintAnimationStep As Integer = 20
    Private mBorderStyle3D As Border3DStyle = Border3DStyle.Flat
    Private mblnExpandParentForm As Boolean
    Private mblnUseAnimations As Boolean
    Private mVisualStyle As VisualStyles = VisualStyles.XP
    Private mblnHot As Boolean
    Private mblnGripPressed As Boolean
    Private mblnCollapsing As Boolean
    Private mintSavedSize As Integer
    Private WithEvents mTimer As New System.Windows.Forms.Timer

#Region "Properties"

    <Category("Behavior"), Description("The control hidden and shown by a click on the grip.")> _
    Public Property ControlToHide() As Control
        Get
            Return mControlToHide
        End Get
        Set(ByVal value As Control)
            mControlToHide = value
            Invalidate()
        End Set
    End Property

    <Category("Behavior"), DefaultValue(20), Description("Milliseconds between two steps of the animation.")> _
    Public Property AnimationDelay() As Integer
        Get
            Return mintAnimationDelay
        End Get
        Set(ByVal value As Integer)
            mintAnimationDelay = Math.Max(1, value)
        End Set
    End Property

    <Category("Behavior"), DefaultValue(20), Description("Pixels the control shrinks or grows at each step of the animation.")> _
    Public Property AnimationStep() As Integer
        Get
            Return mintAnimationStep
        End Get
        Set(ByVal value As Integer)
            mintAnimationStep = Math.Max(1, value)
        End Set
    End Property

    <Category("Behavior"), DefaultValue(False), Description("Collapse and expand step by step instead of at once.")> _
    Public Property UseAnimations() As Boolean
        Get
            Return mblnUseAnimations
        End Get
        Set(ByVal value As Boolean)
            mblnUseAnimations = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(False), Description("The form shrinks by the hidden control's size and grows again when it is shown.")> _
    Public Property ExpandParentForm() As Boolean
        Get
            Return mblnExpandParentForm
        End Get
        Set(ByVal value As Boolean)
            mblnExpandParentForm = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(Border3DStyle), "Flat"), Description("Border of the grip.")> _
    Public Property BorderStyle3D() As Border3DStyle
        Get
            Return mBorderStyle3D
        End Get
        Set(ByVal value As Border3DStyle)
            mBorderStyle3D = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(VisualStyles), "XP"), Description("How the grip is drawn.")> _
    Public Property VisualStyle() As VisualStyles
        Get
            Return mVisualStyle
        End Get
        Set(ByVal value As VisualStyles)
            mVisualStyle = value
            Invalidate()
        End Set
    End Property

    ''' <summary>True while ControlToHide is hidden.</summary>
    <Browsable(False)> _
    Public ReadOnly Property IsCollapsed() As Boolean
        Get
            Return mControlToHide IsNot Nothing AndAlso Not mControlToHide.Visible
        End Get
    End Property

    Protected Overrides ReadOnly Property DefaultSize() As Size
        Get
            Return New Size(8, 8)
        End Get
    End Property

#End Region

#Region "Collapse"

    Private ReadOnly Property IsVertical() As Boolean
        Get
            Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
        End Get
    End Property

    ' Width of ControlToHide beside a vertical splitter, height beside a horizontal one.
    Private Property HiddenSize() As Integer
        Get
            Return If(IsVertical, mControlToHide.Width, mControlToHide.Height)
        End Get
        Set(ByVal value As Integer)
            If IsVertical Then mControlToHide.Width = value Else mControlToHide.Height = value
        End Set
    End Property

    Private Sub ToggleState()
        If mControlToHide Is Nothing OrElse mTimer.Enabled Then Exit Sub
        mblnCollapsing = Not IsCollapsed
        If mblnCollapsing Then
            mintSavedSize = HiddenSize
        Else
            ResizeParentForm(1)
        End If
        If mblnUseAnimations Then
            If Not mblnCollapsing Then
                HiddenSize = 0
                mControlToHide.Visible = True
            End If
            mTimer.Interval = mintAnimationDelay
            mTimer.Start()
        ElseIf mblnCollapsing Then
            mControlToHide.Visible = False
            ResizeParentForm(-1)
        Else
            mControlToHide.Visible = True
        End If
        Invalidate()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Dim intSize As Integer = HiddenSize
        If mblnCollapsing Then
            If intSize - mintAnimationStep > 0 Then
                HiddenSize = intSize - mintAnimationStep
                Exit Sub
            End If
            mTimer.Stop()
            mControlToHide.Visible = False
            HiddenSize = mintSavedSize
            ResizeParentForm(-1)
        Else
            If intSize + mintAnimationStep < mintSavedSize Then
                HiddenSize = intSize + mintAnimationStep
                Exit Sub
            End If
            mTimer.Stop()
            HiddenSize = mintSavedSize
        End If
        Invalidate()
    End Sub

    ' intSign -1 gives the hidden control's room back to the screen, +1 takes it again.
    Private Sub ResizeParentForm(ByVal intSign As Integer)
        Dim frm As Form = FindForm()
        If Not mblnExpandParentForm OrElse frm Is Nothing OrElse frm.WindowState <> FormWindowState.Normal Then Exit Sub
        If IsVertical Then
            frm.Width += intSign * mintSavedSize
        Else
            frm.Height += intSign * mintSavedSize
        End If
    End Sub

#End Region

#Region "Mouse"

    Private Function GripRectangle() As Rectangle
        If IsVertical Then Return New Rectangle(0, (Height - GRIP_LENGTH) \ 2, Width, GRIP_LENGTH)
        Return New Rectangle((Width - GRIP_LENGTH) \ 2, 0, GRIP_LENGTH, Height)
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' A press on the grip, or anywhere while collapsed, starts no drag.
        mblnGripPressed = e.Button = MouseButtons.Left AndAlso GripRectangle().Contains(e.Location)
        If mblnGripPressed OrElse IsCollapsed Then Exit Sub
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If mblnGripPressed AndAlso GripRectangle().Contains(e.Location) Then ToggleState()
        mblnGripPressed = False
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim blnHot As Boolean = GripRectangle().Contains(e.Location)
        If blnHot = mblnHot Then Exit Sub
        mblnHot = blnHot
        If blnHot Then
            Cursor = Cursors.Hand
        ElseIf IsCollapsed Then
            Cursor = Cursors.Default
        Else
            ResetCursor()
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        mblnHot = False
        Invalidate()
    End Sub

#End Region

#Region "Painting"

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim rct As Rectangle = GripRectangle()
        If mblnHot Then
            Using br As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                g.FillRectangle(br, rct)
            End Using
        End If
        ControlPaint.DrawBorder3D(g, rct, mBorderStyle3D)

        ' An arrow at each end points where the control goes: towards the splitter's docked side
        ' to hide it, away from it to show it.
        Dim blnTowardsDock As Boolean = Not IsCollapsed
        Dim direction As ArrowDirection
        Select Case Dock
            Case DockStyle.Left : direction = If(blnTowardsDock, ArrowDirection.Left, ArrowDirection.Right)
            Case DockStyle.Right : direction = If(blnTowardsDock, ArrowDirection.Right, ArrowDirection.Left)
            Case DockStyle.Top : direction = If(blnTowardsDock, ArrowDirection.Up, ArrowDirection.Down)
            Case Else : direction = If(blnTowardsDock, ArrowDirection.Down, ArrowDirection.Up)
        End Select
        If IsVertical Then
            DrawArrow(g, SystemBrushes.ControlDarkDark, New Point(Width \ 2, rct.Top + 7), direction, 3)
            DrawArrow(g, SystemBrushes.ControlDarkDark, New Point(Width \ 2, rct.Bottom - 7), direction, 3)
        Else
            DrawArrow(g, SystemBrushes.ControlDarkDark, New Point(rct.Left + 7, Height \ 2), direction, 3)
            DrawArrow(g, SystemBrushes.ControlDarkDark, New Point(rct.Right - 7, Height \ 2), direction, 3)
        End If

        ' Grip between the arrows.
        Dim intStart As Integer = If(IsVertical, rct.Top, rct.Left) + 14
        Dim intEnd As Integer = If(IsVertical, rct.Bottom, rct.Right) - 14
        Dim intMiddle As Integer = If(IsVertical, Width, Height) \ 2 - 1
        If mVisualStyle = VisualStyles.XP Then
            For i As Integer = intStart To intEnd - 2 Step 3
                Dim pt As Point = If(IsVertical, New Point(intMiddle, i), New Point(i, intMiddle))
                g.FillRectangle(SystemBrushes.ControlLightLight, pt.X + 1, pt.Y + 1, 2, 2)
                g.FillRectangle(SystemBrushes.ControlDark, pt.X, pt.Y, 2, 2)
            Next
        Else
            For intLine As Integer = intMiddle - 1 To intMiddle + 2 Step 3
                If IsVertical Then
                    g.DrawLine(SystemPens.ControlDark, intLine, intStart, intLine, intEnd)
                    g.DrawLine(SystemPens.ControlLightLight, intLine + 1, intStart, intLine + 1, intEnd)
                Else
                    g.DrawLine(SystemPens.ControlDark, intStart, intLine, intEnd, intLine)
                    g.DrawLine(SystemPens.ControlLightLight, intStart, intLine + 1, intEnd, intLine + 1)
                End If
            Next
        End If
    End Sub

#End Region

End Class
