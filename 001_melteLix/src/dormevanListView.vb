' Extends the standard ListView with a custom one-pixel frame, subitem hit-testing and row
' coloring. After the base class handles each WM_PAINT, WndProc draws the frame in the border
' color, or in the highlight color while the control has focus or the pointer is over it. The
' focus and mouse enter/leave overrides only invalidate, so the next paint redraws the frame.
' Column clicks, auto-sizing and alternate row colors are handed to one helper instance. Mouse
' moves and releases are turned into SubItemMouseMove and SubItemClicked events carrying the
' subitem under the pointer, or Nothing. Selection changes recolor every row in a fixed order.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports dormevan.basGeneral.Funciones
Imports dormevan.Win32API
Imports dormevan.basGeneral
Imports dormevan.basGeneral.Win32
Public Class dormevanListView
    Inherits System.Windows.Forms.ListView

    ''' <summary>
    ''' Stays True until the constructor finishes, so any paint during base construction draws the
    ''' frame in the plain border color.
    ''' </summary>
    Private mblnInit As Boolean = True
    Private mblnHighlight As Boolean = True
    Private mclrHighlight As Color = Color.RoyalBlue
    Private mclrBorder As Color = Color.Silver
    Private mblrAlterRowColors As Boolean = False
    Private mclrAlterRowColor As Color = Color.Silver
    Private mblnSortColumnClick As Boolean = True
    Private mtypHeaderStyle As ColumnHeaderStyle = ColumnHeaderStyle.Clickable
    ''' <summary>
    ''' ColumnAutoSize, ColumnOrder, the column-click handler and every row-color path delegate to
    ''' this one instance.
    ''' </summary>
    Private cls As New dormevanFunctions
    ''' <summary>
    ''' Set only while RefreshColors runs, so a nested RefreshColors call skips SetColors and does
    ''' not stripe the rows twice.
    ''' </summary>
    Private bColors As Boolean = False
    Private col_scolor As System.Drawing.Color = System.Drawing.Color.WhiteSmoke
    Private col_shaded As Boolean = True
    Private bColorSelected As Boolean = True
    Private cColorSelected As Color = Color.LightSteelBlue
    ''' <summary>
    ''' Raised on every MouseUp with any mouse button, so handlers receive Nothing whenever the
    ''' release is not over a subitem.
    ''' </summary>
    Public Event SubItemClicked(ByVal sender As Object, ByVal SubItem As ListViewItem.ListViewSubItem)
    Public Event SubItemMouseMove(ByVal sender As Object, ByVal SubItem As ListViewItem.ListViewSubItem)

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        ' OnFocus only invalidates; the frame color is actually chosen in WndProc during the
        ' resulting paint.
        OnFocus(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        OnFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        OnFocus(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        OnFocus(e)
    End Sub

    Private Sub OnFocus(ByVal e As System.EventArgs)

        If mblnHighlight Then
            Me.Invalidate()
        End If
    End Sub

    Private Sub SetDefaultControlStyles()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Any error while drawing the frame is skipped, so painting never throws out of the
        ' message loop.
        On Error Resume Next

        ' The base class paints first, so the frame is drawn on top of the finished control.
        MyBase.WndProc(m)

        If m.Msg = 15 Then ' WM_PAINT
            Dim lngHDC As IntPtr
            Dim pn As Pen
            Dim rcWindow As dormevan.Win32API.RECT
            Dim rcBorder As Rectangle

            ' GetWindowRect gives screen coordinates, but a window DC has its origin at the
            ' window's top-left corner, so only the width and height are kept. For example,
            ' Left=100 and Right=300 give a width of 200.
            dormevan.Win32API.GetWindowRect(Me.Handle, rcWindow)
            rcBorder = New Rectangle(0, 0, rcWindow.Right - rcWindow.Left, rcWindow.Bottom - rcWindow.Top)

            ' The highlight color is possible only once construction is done, outside design mode,
            ' with highlighting on and the control enabled.
            If Not mblnInit AndAlso Not Me.DesignMode AndAlso mblnHighlight AndAlso Me.Enabled Then
                ' The mouse position is converted to client coordinates, so hovering over the
                ' non-client frame alone does not count as inside.
                If Not Focused AndAlso Not Me.ClientRectangle.Contains(Me.PointToClient(Control.MousePosition)) Then
                    pn = New Pen(mclrBorder)
                Else
                    pn = New Pen(mclrHighlight)
                End If
            Else
                pn = New Pen(mclrBorder)
            End If

            ' A window DC covers the non-client area where the FixedSingle border sits, so the
            ' rectangle overwrites that border. It must be released with ReleaseDC below.
            lngHDC = dormevan.Win32API.GetWindowDC(Me.Handle)

            With Graphics.FromHdc(lngHDC)
                ' DrawRectangle covers width+1 pixels, so a 200-pixel window gets a rectangle from
                ' 0 to 199 that stays inside the window.
                .DrawRectangle(pn, 0, 0, rcBorder.Width - 1, rcBorder.Height - 1)
                .Dispose()
            End With

            pn.Dispose()

            dormevan.Win32API.ReleaseDC(Me.Handle, lngHDC)
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        mclrHighlight = Color.RoyalBlue
        mclrBorder = Color.Silver

        ' FixedSingle reserves the one-pixel non-client edge that WndProc paints over.
        MyBase.BorderStyle = BorderStyle.FixedSingle
        ' The header style is pushed to the base control from the field, so the field and the base
        ' value start out equal.
        MyBase.HeaderStyle = mtypHeaderStyle

        SetDefaultControlStyles()
        mblnInit = False
    End Sub

    Public Sub ColumnAutoSize(Optional ByVal ColumnIndex As Object = 0)
        Call cls.LViewColumnAutoSize(Me, ColumnIndex)
    End Sub
    Public Sub ColumnOrder(ByVal Column As Integer, Optional ByVal ColumnType As ListViewColumnSort.TipoCompare = ListViewColumnSort.TipoCompare.Cadena, Optional ByVal Order As SortOrder = SortOrder.None)
        Call cls.LViewOrder(Me, Column, ColumnType, Order)

    End Sub
    <Description("Indicates whether the control will have its border highlighted when it receives focus or the mouse pointer enters its client rectangle.  The default value is True."), Category("Behavior"), DefaultValue(True)> _
    Public Property HighlightBorder() As Boolean
        Get
            Return mblnHighlight
        End Get
        Set(ByVal Value As Boolean)
            ' Returning early when the value is unchanged avoids a needless repaint.
            If Value = mblnHighlight Then Exit Property

            mblnHighlight = Value

            If Not Me.DesignMode Then Invalidate()
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeHighlightColor() As Boolean
        ' Follows the WinForms designer convention: the value is serialized only when it differs
        ' from the RoyalBlue default.
        Return Not mclrHighlight.Equals(Color.RoyalBlue)
    End Function

    <Category("Appearance"), Description("The color of the control's border.")> _
    Public Property BorderColor() As Color
        Get
            Return mclrBorder
        End Get
        Set(ByVal Value As Color)
            If Value.Equals(mclrBorder) Then Exit Property

            mclrBorder = Value

            ' Unlike HighlightColor, this setter repaints in design mode too, so the designer
            ' shows the new border at once.
            Invalidate()
        End Set
    End Property
    <Description("The color of item selected was modified."), Category("Appearance")> _
    Public Property ColorSelected() As Boolean
        Get
            Return bColorSelected
        End Get
        Set(ByVal Value As Boolean)
            ' Does not repaint; it is read only on the next SelectedIndexChanged.
            bColorSelected = Value
        End Set
    End Property

    <Category("Appearance"), Description("The color of then item selected.")> _
Public Property SelectedColor() As Color
        Get
            Return cColorSelected
        End Get
        Set(ByVal Value As Color)
            ' The new color appears only on the next selection change, when PaintSelectedItems
            ' runs.
            cColorSelected = Value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeBorderColor() As Boolean
        Return Not mclrBorder.Equals(Color.Silver)
    End Function

    <Browsable(True)> _
    Public Shadows Property BorderStyle() As BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            MyBase.BorderStyle = Value
        End Set
    End Property

    <Browsable(True)> _
    Public Shadows Property HeaderStyle() As ColumnHeaderStyle
        Get
            Return mtypHeaderStyle
        End Get
        Set(ByVal Value As ColumnHeaderStyle)
            ' Kept in a field as well as on the base control, because the constructor reads the
            ' field before any setter runs.
            mtypHeaderStyle = Value
            MyBase.HeaderStyle = Value
        End Set
    End Property

    <Browsable(True)> _
    Public Property AlterRowColors() As Boolean
        Get
            Return mblrAlterRowColors
        End Get
        Set(ByVal Value As Boolean)
            mblrAlterRowColors = Value
            ' Only enabling reapplies the stripes; setting False leaves the rows with the colors
            ' they already have.
            If Value Then Call cls.AlternateRowColors(Me, AlterRowColor, False)

        End Set
    End Property

    <Browsable(True)> _
    Public Property AlterRowColor() As Color
        Get
            Return mclrAlterRowColor
        End Get
        Set(ByVal Value As Color)
            mclrAlterRowColor = Value
            If Me.AlterRowColors Then Call cls.AlternateRowColors(Me, Value, False)
        End Set
    End Property

    <Description("The color of the control's border when it receives focus or the mouse pointer enters its client rectangle."), Browsable(True), Category("Appearance")> _
    Public Property HighlightColor() As Color
        Get
            Return mclrHighlight
        End Get
        Set(ByVal Value As Color)
            If Value.Equals(mclrHighlight) Then Exit Property

            mclrHighlight = Value

            If Not Me.DesignMode AndAlso mblnHighlight Then Invalidate()
        End Set
    End Property
    <Description("Define if items in object will be sorted on Column Click"), Category("Appearance")> _
    Public Property SortInColumnClick() As Boolean
        Get
            Return mblnSortColumnClick
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(mblnSortColumnClick) Then Exit Property

            mblnSortColumnClick = Value
        End Set
    End Property

    Private Sub tasListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Me.ColumnClick
        If Me.SortInColumnClick Then
            ' Header clicks always use string comparison and SortOrder.None, whatever the column
            ' holds.
            Call cls.LViewOrder(Me, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub

   
    Private Sub SetColors()
        If Me.AlterRowColors Then Call cls.AlternateRowColors(Me, Me.AlterRowColor, False)
    End Sub
    Public Sub RefreshColors()
        If Not bColors Then
            bColors = True
            SetColors()
        End If
        ' Refresh runs even when SetColors was skipped, and the flag is cleared afterwards so the
        ' next call colors the rows again.
        MyBase.Refresh()
        bColors = False
    End Sub

    Private Sub dormevanListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' GetSubItem can return Nothing, so subscribers must check the argument.
        RaiseEvent SubItemClicked(Me, GetSubItem(e.X, e.Y))
    End Sub

    Private Sub dormevanListView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        RaiseEvent SubItemMouseMove(Me, GetSubItem(e.X, e.Y))
    End Sub

    Private Function GetSubItem(ByVal X As Integer, ByVal Y As Integer) As System.Windows.Forms.ListViewItem.ListViewSubItem
        ' This function return the subitem that is at asked posision. 
        ' Returns nothing if no subitem exists at this posision.

        Dim columnIndex As Integer

        ' The column index is found first. If no item lies under the point, the column lookup can
        ' still succeed through the selected item, but GetItemAt returns Nothing and the result is
        ' Nothing.
        columnIndex = Me.GetListViewSubItem(Me, New Point(X, Y))

        Dim Item As System.Windows.Forms.ListViewItem
        Item = Me.GetItemAt(X, Y)

        Dim SubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        SubItem = Nothing

        If Not Item Is Nothing AndAlso columnIndex > -1 Then
            SubItem = Item.SubItems(columnIndex)
        End If

        If Not SubItem Is Nothing Then Return SubItem

        Return Nothing
    End Function

    Private Function GetListViewSubItem(ByVal listView1 As System.Windows.Forms.ListView, ByVal pt As Point) As Integer
        ' This function retunes the subitems index that the location pt placed in its Bounds property.

        Dim item As System.Windows.Forms.ListViewItem = listView1.GetItemAt(pt.X, pt.Y)
        ' Falling back to the first selected item lets a column be found even when the point is
        ' below the last row.
        If item Is Nothing AndAlso listView1.SelectedItems.Count > 0 Then item = listView1.SelectedItems(0)
        Dim iIndex As Integer = -1
        Dim subItem As System.Windows.Forms.ListViewItem.ListViewSubItem = Nothing

        ' The loop starts at column 1, so column 0 is returned only when X lies left of column 1's
        ' bounds. An item with a single subitem is checked against column 0's own bounds.
        If Not item Is Nothing Then
            Dim i As Integer
            For i = IIf(item.SubItems.Count = 1, 0, 1) To item.SubItems.Count - 1
                subItem = item.SubItems(i)
                Dim bounds As Rectangle = subItem.Bounds

                ' With columns at 0-99, 100-199 and 200-299, X=50 is left of column 1 and gives
                ' index 0, and X=150 gives index 1. For X=350 every pass ends in the Else branch,
                ' subItem is Nothing, and the result becomes -1.
                If pt.X < bounds.left Then   ' click is left of first subitem bounds
                    subItem = item.SubItems(0)
                    iIndex = 0
                    Exit For
                ElseIf pt.X >= bounds.left And pt.X <= bounds.right Then
                    iIndex = i
                    Exit For
                Else
                    subItem = Nothing
                End If
            Next
        End If

        ' Falling off the loop leaves subItem Nothing, which is how a point right of every column
        ' maps to -1.
        If subItem Is Nothing OrElse item Is Nothing Then iIndex = -1

        Return iIndex
    End Function

    Private Sub dormevanListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        ' Recoloring on each selection change keeps the tint on exactly the currently selected
        ' rows.
        If bColorSelected Then PaintSelectedItems()
    End Sub
    Private Sub PaintSelectedItems()
        ' Because execution resumes after an error, EndUpdate is still reached and drawing is not
        ' left suspended.
        On Error Resume Next

        ' BeginUpdate and EndUpdate batch the many BackColor changes into one redraw.
        Me.BeginUpdate()

        Dim lvi As ListViewItem
        Dim enume As Collections.IEnumerator = Me.Items.GetEnumerator
        Do While enume.MoveNext
            lvi = enume.Current
            ' Every row is first reset to the control's BackColor, so rows that were deselected
            ' lose their old tint.
            lvi.BackColor = Me.BackColor
        Loop

        If TypeOf enume Is IDisposable Then
            TryCast(enume, IDisposable).Dispose()
        End If
        ' Stripes are reapplied after the reset and before the selection tint, so the tint wins on
        ' selected rows.
        SetColors()

        Dim enumSel As Collections.IEnumerator = Me.SelectedItems.GetEnumerator
        Do While enumSel.MoveNext
            lvi = enumSel.Current
            ' The selection color is applied last, on top of both the reset and the stripes.
            lvi.BackColor = Me.cColorSelected
        Loop
        If TypeOf enumSel Is IDisposable Then
            TryCast(enumSel, IDisposable).Dispose()
        End If
        Me.EndUpdate()
    End Sub

End Class
