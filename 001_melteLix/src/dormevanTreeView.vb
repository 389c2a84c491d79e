' A tree view that paints its own one-pixel frame after every paint message. The frame uses the
' highlight color while the control is focused or hovered, and the border color otherwise. When
' CheckChildNodes is on, checking a node copies its state to its children. Setting Checked raises
' AfterCheck again, so the change cascades through the whole subtree. Indexed properties count
' checked or total children, either direct or through all descendants.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing

Public Class dormevanTreeView

#Region "Constructors"

	Public Sub New()

		mblnHighlight = True
		Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

	End Sub

#End Region
#Region "Member variables"

	Private mblnTreeChecked As Boolean = True
	Private mblnHighlight As Boolean
	Private mclrHighlight As Color = Color.RoyalBlue
	Private mclrBorder As Color = Color.LightGray

#End Region
#Region "Overridden Methods"

	''' <summary>
	''' Each of these four overrides forces a repaint so WndProc chooses between the highlight and
	''' border pens again; without it, the frame would keep its old color until some other paint.
	''' </summary>
	Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
		MyBase.OnMouseEnter(e)
		If mblnHighlight Then Me.Invalidate()
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
		MyBase.OnMouseLeave(e)
		If mblnHighlight Then Me.Invalidate()
	End Sub

	Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
		MyBase.OnLostFocus(e)
		If mblnHighlight Then Me.Invalidate()
	End Sub

	Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
		MyBase.OnGotFocus(e)
		If mblnHighlight Then Me.Invalidate()
	End Sub

	Protected Overrides Sub WndProc(ByRef m As Message)
		Dim intDC As IntPtr
		Dim objRectangle As Rectangle
		Dim objPen As Pen
		Dim objRect As Win32API.RECT

		MyBase.WndProc(m)
		' Only message 15 (WM_PAINT) is handled, and the base paint runs first so the frame is
		' drawn over the finished tree.
		If m.Msg <> 15 Then Exit Sub
		' GetWindowRect returns screen coordinates that include the border, so its size is rebased
		' to a rectangle at 0,0 to match the window DC origin.
		Win32API.GetWindowRect(Me.Handle, objRect)
		objRectangle = New Rectangle(0, 0, objRect.Right - objRect.Left, objRect.Bottom - objRect.Top)
		If Not Me.DesignMode Then
			If mblnHighlight AndAlso Me.Enabled Then
				' The mouse position is converted from screen to client coordinates before the
				' test, so a pointer resting on the border itself does not count as hovering.
				If Me.Focused OrElse Me.ClientRectangle.Contains(Me.PointToClient(Control.MousePosition)) Then
					objPen = New Pen(mclrHighlight)
				Else
					objPen = New Pen(mclrBorder)
				End If
			Else
				objPen = New Pen(mclrBorder)
			End If
		Else
			objPen = New Pen(mclrBorder)
		End If
		intDC = Win32API.GetWindowDC(Me.Handle)
		With Graphics.FromHdc(intDC)
			' Subtracting 1 keeps the right and bottom edges inside the window: a 200x100 window
			' gets a frame from (0,0) to (199,99).
			.DrawRectangle(objPen, 0, 0, objRectangle.Width - 1, objRectangle.Height - 1)
			.Dispose()
			objPen.Dispose()
			Win32API.ReleaseDC(Me.Handle, intDC)
		End With
	End Sub

#End Region
#Region "Properties"

	<System.ComponentModel.Description("Indicates whether the control will have its border highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True."), System.ComponentModel.DefaultValue(True), System.ComponentModel.Category("Behavior")> _
	Public Overloads Property HighlightBorder() As Boolean
		Get
			Return mblnHighlight
		End Get
		Set(ByVal Value As Boolean)
			If Value = mblnHighlight Then Exit Property
			mblnHighlight = Value
			' Design mode skips the repaint because WndProc always uses the plain border color
			' there.
			If Not Me.DesignMode Then Me.Invalidate()
		End Set
	End Property

	<System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle.")> _
	Public Overloads Property HighlightColor() As Color
		Get
			Return mclrHighlight
		End Get
		Set(ByVal Value As Color)
			If Value.Equals(mclrHighlight) Then Exit Property
			mclrHighlight = Value
			If Not Me.DesignMode AndAlso mblnHighlight Then Me.Invalidate()
		End Set
	End Property

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function ShouldSerializeHighlightColor() As Boolean
		' The designer writes HighlightColor into generated code only when it differs from the
		' RoyalBlue field default.
		Return Not mclrHighlight.Equals(Color.RoyalBlue)
	End Function

	<System.ComponentModel.Category("Appearance"), _
	System.ComponentModel.Description("The color of the control's border.")> _
	Public Overloads Property BorderColor() As Color
		Get
			Return mclrBorder
		End Get
		Set(ByVal Value As Color)
			If Value.Equals(mclrBorder) Then Exit Property
			mclrBorder = Value
			Me.Invalidate()
		End Set
	End Property

	<System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Check or Uncheck the child nodes")> _
	Public Property CheckChildNodes() As Boolean
		Get
			Return mblnTreeChecked
		End Get
		Set(ByVal Value As Boolean)
			mblnTreeChecked = Value
		End Set
	End Property

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function ShouldSerializeBorderColor() As Boolean
		Return Not mclrBorder.Equals(Color.LightGray)
	End Function

#End Region

#Region "private and public functions"

	Private Sub CheckTreeNodes(ByVal Node As TreeNode)
		Dim treeNode As TreeNode
		' Only direct children are set here; grandchildren follow because each Checked assignment
		' raises AfterCheck again, which calls back into this method.
		For Each treeNode In Node.Nodes
			treeNode.Checked = Node.Checked
		Next
	End Sub

	Private Sub dormevanTreeView_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCheck

		If mblnTreeChecked Then
			CheckTreeNodes(e.Node)
		End If
	End Sub

	''' <summary>
	''' AllTree False counts checked direct children, and True counts checked nodes at every depth.
	''' For example, children A (checked) and B (unchecked), with B holding a checked C, give 1 and
	''' 2.
	''' </summary>
	<System.ComponentModel.Browsable(False)> Default Public ReadOnly Property CheckedNodes(ByVal Node As TreeNode, Optional ByVal AllTree As Boolean = False) As Integer
		Get
			If AllTree Then Return Me.CheckedCount(Node, 0) Else Return CheckedCount(Node)
		End Get
	End Property

	Private Function CheckedCount(ByVal Node As TreeNode) As Integer
		Dim treeNode As TreeNode
		Dim intCount As Integer

		If Node Is Nothing Then Exit Function
		For Each treeNode In Node.Nodes
			If treeNode.Checked Then intCount += 1
		Next
		Return intCount
	End Function
	''' <summary>
	''' Adds to the ByRef Count throughout the recursion, so the return values of nested calls are
	''' ignored; a Nothing node returns 0.
	''' </summary>
	Private Function CheckedCount(ByVal Node As TreeNode, ByRef Count As Integer) As Integer
		Dim treeNode As TreeNode

		If Node Is Nothing Then Exit Function
		For Each treeNode In Node.Nodes
			If treeNode.Checked Then Count += 1
			CheckedCount(treeNode, Count)
		Next
		Return Count
	End Function

	Public ReadOnly Property ChildNodes(ByVal Node As TreeNode, Optional ByVal AllTree As Boolean = False) As Integer
		Get
			' Same split as CheckedNodes but counts every node: two children, one having three
			' children of its own, give 2 direct or 5 for AllTree.
			If AllTree Then Return Me.ChildCount(Node, 0) Else Return ChildCount(Node)
		End Get
	End Property
	Private Function ChildCount(ByVal Node As TreeNode) As Integer
		Dim treeNode As TreeNode
		Dim intCount As Integer

		If Node Is Nothing Then Exit Function
		For Each treeNode In Node.Nodes
			intCount += 1
		Next
		Return intCount
	End Function
	Private Function ChildCount(ByVal Node As TreeNode, ByRef Count As Integer) As Integer
		Dim treeNode As TreeNode

		If Node Is Nothing Then Exit Function
		For Each treeNode In Node.Nodes
			Count += 1
			ChildCount(treeNode, Count)
		Next
		Return Count
	End Function

#End Region

End Class
