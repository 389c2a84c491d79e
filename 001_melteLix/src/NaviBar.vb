Imports System.ComponentModel

Namespace Global.dormevan.NavigationBar

    ''' <summary>
    ''' Vertical navigation bar in the manner of an Outlook bar. From top to bottom: a header with the
    ''' active band's image and text; the active band (its ClientArea); one large button per band,
    ''' ButtonHeight high, for the first VisibleLargeButtons bands; and a row MinimizedPanelHeight
    ''' high with a small button, MinimizedButtonWidth wide, for each other band and, at its right,
    ''' the more-options button, which lists every band in a menu. Clicking a button activates its
    ''' band (ActiveBandChanging comes first and can cancel) and then raises the band's Click.
    ''' The header's collapse button turns every large button into a small one and back; its
    ''' minimize button narrows the bar (or the panel it fills) to MinimizedButtonWidth, where only
    ''' the buttons' images are shown, and widens it again.
    ''' </summary>
    <DefaultEvent("ActiveBandChanging")> _
    Public Class NaviBar
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Raised before another band becomes active; set e.Canceled to keep the current one.</summary>
        Public Event ActiveBandChanging(ByVal sender As Object, ByVal e As NaviBandEventArgs)

        Private Const MORE_BUTTON_WIDTH As Integer = 18

        Private ReadOnly mBands As NaviBandCollection
        Private mActiveBand As NaviBand
        Private mintButtonHeight As Integer = 32
        Private mintHeaderHeight As Integer = 28
        Private mintMinimizedButtonWidth As Integer = 28
        Private mintMinimizedPanelHeight As Integer = 32
        Private mintVisibleLargeButtons As Integer = 3
        Private mLayoutStyle As NaviLayoutStyle = NaviLayoutStyle.ImageAndText
        Private mblnShowCollapseButton As Boolean = True
        Private mblnShowMinimizeButton As Boolean = True
        Private mblnShowMoreOptionsButton As Boolean = True
        Private mblnCollapsed As Boolean
        Private mblnMinimized As Boolean
        Private mintRestoreWidth As Integer
        Private mblnInitializing As Boolean
        Private mblnArranging As Boolean

        ' Areas of the last layout: the bands' buttons, the header's buttons, the more-options
        ' button (empty when not shown), and the button under the pointer.
        Private ReadOnly mLargeButtons As New Dictionary(Of NaviBand, Rectangle)
        Private ReadOnly mSmallButtons As New Dictionary(Of NaviBand, Rectangle)
        Private mrctCollapse As Rectangle
        Private mrctMinimize As Rectangle
        Private mrctMore As Rectangle
        Private mrctHot As Rectangle

        Public Sub New(ByVal container As IContainer)
            MyBase.New()
            mBands = New NaviBandCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#Region "Properties"

        ''' <summary>The bands in the order of their buttons; a band added to Controls joins them.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
        Public ReadOnly Property Bands() As NaviBandCollection
            Get
                Return mBands
            End Get
        End Property

        ''' <summary>The band shown below the header. Setting it works as SetActiveBand.</summary>
        <Category("Behavior")> _
        Public Property ActiveBand() As NaviBand
            Get
                Return mActiveBand
            End Get
            Set(ByVal value As NaviBand)
                SetActiveBand(value)
            End Set
        End Property

        <Category("Appearance"), DefaultValue(32)> _
        Public Property ButtonHeight() As Integer
            Get
                Return mintButtonHeight
            End Get
            Set(ByVal value As Integer)
                mintButtonHeight = Math.Max(1, value)
                Arrange()
            End Set
        End Property

        <Category("Appearance"), DefaultValue(28)> _
        Public Property HeaderHeight() As Integer
            Get
                Return mintHeaderHeight
            End Get
            Set(ByVal value As Integer)
                mintHeaderHeight = Math.Max(0, value)
                Arrange()
            End Set
        End Property

        ''' <summary>Width of a small button, and of the bar when minimized.</summary>
        <Category("Appearance"), DefaultValue(28)> _
        Public Property MinimizedButtonWidth() As Integer
            Get
                Return mintMinimizedButtonWidth
            End Get
            Set(ByVal value As Integer)
                mintMinimizedButtonWidth = Math.Max(1, value)
                Arrange()
            End Set
        End Property

        ''' <summary>Height of the row of small buttons at the foot of the bar.</summary>
        <Category("Appearance"), DefaultValue(32)> _
        Public Property MinimizedPanelHeight() As Integer
            Get
                Return mintMinimizedPanelHeight
            End Get
            Set(ByVal value As Integer)
                mintMinimizedPanelHeight = Math.Max(0, value)
                Arrange()
            End Set
        End Property

        ''' <summary>How many bands, from the first, get a large button; the rest get small ones.</summary>
        <Category("Appearance"), DefaultValue(3)> _
        Public Property VisibleLargeButtons() As Integer
            Get
                Return mintVisibleLargeButtons
            End Get
            Set(ByVal value As Integer)
                mintVisibleLargeButtons = Math.Max(0, value)
                Arrange()
            End Set
        End Property

        ''' <summary>What the buttons show; setting it sets the LayoutStyle of every band.</summary>
        <Category("Appearance"), DefaultValue(GetType(NaviLayoutStyle), "ImageAndText")> _
        Public Property LayoutStyle() As NaviLayoutStyle
            Get
                Return mLayoutStyle
            End Get
            Set(ByVal value As NaviLayoutStyle)
                mLayoutStyle = value
                For Each band As NaviBand In mBands
                    band.LayoutStyle = value
                Next
                Invalidate()
            End Set
        End Property

        <Category("Behavior"), DefaultValue(True)> _
        Public Property ShowCollapseButton() As Boolean
            Get
                Return mblnShowCollapseButton
            End Get
            Set(ByVal value As Boolean)
                mblnShowCollapseButton = value
                Arrange()
            End Set
        End Property

        <Category("Behavior"), DefaultValue(True)> _
        Public Property ShowMinimizeButton() As Boolean
            Get
                Return mblnShowMinimizeButton
            End Get
            Set(ByVal value As Boolean)
                mblnShowMinimizeButton = value
                Arrange()
            End Set
        End Property

        <Category("Behavior"), DefaultValue(True)> _
        Public Property ShowMoreOptionsButton() As Boolean
            Get
                Return mblnShowMoreOptionsButton
            End Get
            Set(ByVal value As Boolean)
                mblnShowMoreOptionsButton = value
                Arrange()
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Makes band the active one, after ActiveBandChanging, unless a handler cancels or closes the
        ''' bar. While the designer initializes the bar the band is only taken, with no event.
        ''' </summary>
        Public Sub SetActiveBand(ByVal band As NaviBand)
            If band Is mActiveBand Then Exit Sub
            If Not mblnInitializing AndAlso band IsNot Nothing Then
                Dim e As New NaviBandEventArgs(band)
                RaiseEvent ActiveBandChanging(Me, e)
                If e.Canceled OrElse IsDisposed Then Exit Sub
            End If
            mActiveBand = band
            Arrange()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mblnInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mblnInitializing = False
            Arrange()
        End Sub

        ''' <summary>Called by the band collection after each change.</summary>
        Friend Sub OnBandsChanged(ByVal band As NaviBand)
            If band IsNot Nothing Then
                If Not Controls.Contains(band) Then Controls.Add(band)
                If mActiveBand Is Nothing Then mActiveBand = band
            End If
            Arrange()
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim band As NaviBand = TryCast(e.Control, NaviBand)
            If band IsNot Nothing AndAlso Not mBands.Contains(band) Then mBands.Add(band)
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim band As NaviBand = TryCast(e.Control, NaviBand)
            If band Is Nothing Then Exit Sub
            mBands.Remove(band)
            If band Is mActiveBand Then
                mActiveBand = If(mBands.Count > 0, mBands(0), Nothing)
                Arrange()
            End If
        End Sub

#Region "Layout"

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Arrange()
        End Sub

        ''' <summary>
        ''' Works out the button areas from the bottom up and puts the active band between the header
        ''' and the large buttons; every other band is hidden.
        ''' </summary>
        Private Sub Arrange()
            If mblnInitializing OrElse mblnArranging Then Exit Sub
            mblnArranging = True
            Try
                mLargeButtons.Clear()
                mSmallButtons.Clear()
                Dim intWidth As Integer = ClientSize.Width
                Dim intBottom As Integer = ClientSize.Height
                Dim intLarge As Integer = mBands.Count
                If Not mblnMinimized Then intLarge = If(mblnCollapsed, 0, Math.Min(mintVisibleLargeButtons, mBands.Count))

                mrctMore = Rectangle.Empty
                If Not mblnMinimized AndAlso (intLarge < mBands.Count OrElse mblnShowMoreOptionsButton) Then
                    intBottom -= mintMinimizedPanelHeight
                    Dim intRight As Integer = intWidth
                    If mblnShowMoreOptionsButton Then
                        mrctMore = New Rectangle(intWidth - MORE_BUTTON_WIDTH, intBottom, MORE_BUTTON_WIDTH, mintMinimizedPanelHeight)
                        intRight = mrctMore.Left
                    End If
                    ' Small buttons that do not fit stay reachable through the more-options menu.
                    Dim x As Integer = 0
                    For i As Integer = intLarge To mBands.Count - 1
                        If x + mintMinimizedButtonWidth > intRight Then Exit For
                        mSmallButtons(mBands(i)) = New Rectangle(x, intBottom, mintMinimizedButtonWidth, mintMinimizedPanelHeight)
                        x += mintMinimizedButtonWidth
                    Next
                End If

                intBottom -= intLarge * mintButtonHeight
                For i As Integer = 0 To intLarge - 1
                    mLargeButtons(mBands(i)) = New Rectangle(0, intBottom + i * mintButtonHeight, intWidth, mintButtonHeight)
                Next

                Dim intGlyph As Integer = Math.Min(mintHeaderHeight, 20)
                Dim xRight As Integer = intWidth
                mrctMinimize = Rectangle.Empty
                mrctCollapse = Rectangle.Empty
                If mblnShowMinimizeButton Then
                    xRight -= intGlyph
                    mrctMinimize = New Rectangle(xRight, 0, intGlyph, mintHeaderHeight)
                End If
                If mblnShowCollapseButton AndAlso Not mblnMinimized Then
                    xRight -= intGlyph
                    mrctCollapse = New Rectangle(xRight, 0, intGlyph, mintHeaderHeight)
                End If

                For Each ctl As Control In Controls
                    Dim band As NaviBand = TryCast(ctl, NaviBand)
                    If band Is Nothing Then Continue For
                    Dim blnShow As Boolean = band Is mActiveBand AndAlso mBands.Contains(band) AndAlso Not mblnMinimized AndAlso intBottom > mintHeaderHeight
                    If blnShow Then band.SetBounds(1, mintHeaderHeight, Math.Max(0, intWidth - 2), intBottom - mintHeaderHeight)
                    band.Visible = blnShow
                Next
            Finally
                mblnArranging = False
            End Try
            Invalidate()
        End Sub

        Private Sub ToggleMinimized()
            ' A bar that fills a panel narrows the panel, so that the rest of the form takes the room.
            Dim target As Control = Me
            If Dock = DockStyle.Fill AndAlso Parent IsNot Nothing AndAlso Not TypeOf Parent Is Form Then target = Parent
            If mblnMinimized Then
                mblnMinimized = False
                target.Width = mintRestoreWidth
            Else
                mintRestoreWidth = target.Width
                mblnMinimized = True
                target.Width = mintMinimizedButtonWidth + (target.Width - Width)
            End If
            Arrange()
        End Sub

#End Region

#Region "Mouse"

        Private Function ButtonAt(ByVal pt As Point) As Rectangle
            For Each rct As Rectangle In New Rectangle() {mrctCollapse, mrctMinimize, mrctMore}
                If rct.Contains(pt) Then Return rct
            Next
            Dim band As NaviBand = BandAt(pt)
            If band Is Nothing Then Return Rectangle.Empty
            If mLargeButtons.ContainsKey(band) Then Return mLargeButtons(band)
            Return mSmallButtons(band)
        End Function

        Private Function BandAt(ByVal pt As Point) As NaviBand
            For Each pair As KeyValuePair(Of NaviBand, Rectangle) In mLargeButtons
                If pair.Value.Contains(pt) Then Return pair.Key
            Next
            For Each pair As KeyValuePair(Of NaviBand, Rectangle) In mSmallButtons
                If pair.Value.Contains(pt) Then Return pair.Key
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim rct As Rectangle = ButtonAt(e.Location)
            If rct <> mrctHot Then
                mrctHot = rct
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            mrctHot = Rectangle.Empty
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            If mrctCollapse.Contains(e.Location) Then
                mblnCollapsed = Not mblnCollapsed
                Arrange()
            ElseIf mrctMinimize.Contains(e.Location) Then
                ToggleMinimized()
            ElseIf mrctMore.Contains(e.Location) Then
                ShowMoreMenu()
            Else
                Dim band As NaviBand = BandAt(e.Location)
                If band IsNot Nothing Then ClickBand(band)
            End If
        End Sub

        Private Sub ClickBand(ByVal band As NaviBand)
            Me.Select()
            SetActiveBand(band)
            If Not band.IsDisposed Then band.PerformClick()
        End Sub

        Private Sub ShowMoreMenu()
            Dim menu As New ContextMenu
            For Each band As NaviBand In mBands
                Dim item As New MenuItem(band.Text, AddressOf MoreMenu_Click)
                item.Checked = band Is mActiveBand
                item.Tag = band
                menu.MenuItems.Add(item)
            Next
            menu.Show(Me, New Point(mrctMore.Right, mrctMore.Top))
        End Sub

        Private Sub MoreMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
            ClickBand(CType(CType(sender, MenuItem).Tag, NaviBand))
        End Sub

#End Region

#Region "Painting"

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim rctHeader As New Rectangle(0, 0, ClientSize.Width, mintHeaderHeight)
            PaintFace(g, rctHeader, True, False)
            If mActiveBand IsNot Nothing AndAlso Not mblnMinimized Then
                Dim intRight As Integer = rctHeader.Right
                If Not mrctCollapse.IsEmpty Then intRight = mrctCollapse.Left Else If Not mrctMinimize.IsEmpty Then intRight = mrctMinimize.Left
                Using fnt As New Font(Font, FontStyle.Bold)
                    DrawContent(g, New Rectangle(0, 0, intRight, mintHeaderHeight), If(mActiveBand.SmallImage, mActiveBand.LargeImage), mActiveBand.Text, NaviLayoutStyle.ImageAndText, fnt)
                End Using
            End If
            If Not mrctCollapse.IsEmpty Then DrawArrow(g, mrctCollapse, If(mblnCollapsed, ArrowDirection.Up, ArrowDirection.Down))
            If Not mrctMinimize.IsEmpty Then DrawArrow(g, mrctMinimize, If(mblnMinimized, ArrowDirection.Right, ArrowDirection.Left))

            For Each pair As KeyValuePair(Of NaviBand, Rectangle) In mLargeButtons
                PaintFace(g, pair.Value, pair.Key Is mActiveBand, pair.Value = mrctHot)
                DrawContent(g, pair.Value, If(pair.Key.LargeImage, pair.Key.SmallImage), pair.Key.Text, If(mblnMinimized, NaviLayoutStyle.ImageOnly, pair.Key.LayoutStyle), Font)
            Next
            If mSmallButtons.Count > 0 OrElse Not mrctMore.IsEmpty Then
                Dim intTop As Integer = ClientSize.Height - mintMinimizedPanelHeight
                PaintFace(g, New Rectangle(0, intTop, ClientSize.Width, mintMinimizedPanelHeight), False, False)
            End If
            For Each pair As KeyValuePair(Of NaviBand, Rectangle) In mSmallButtons
                If pair.Key Is mActiveBand OrElse pair.Value = mrctHot Then PaintFace(g, pair.Value, pair.Key Is mActiveBand, pair.Value = mrctHot)
                DrawContent(g, pair.Value, If(pair.Key.SmallImage, pair.Key.LargeImage), pair.Key.Text, NaviLayoutStyle.ImageOnly, Font)
            Next
            If Not mrctMore.IsEmpty Then
                If mrctMore = mrctHot Then PaintFace(g, mrctMore, False, True)
                DrawArrow(g, mrctMore, ArrowDirection.Right)
            End If
        End Sub

        ''' <summary>Gradient face of a button or of the header, drawn over the background image.</summary>
        Private Sub PaintFace(ByVal g As Graphics, ByVal rct As Rectangle, ByVal blnActive As Boolean, ByVal blnHot As Boolean)
            If rct.Width <= 0 OrElse rct.Height <= 0 Then Exit Sub
            Dim clrTop As Color = Color.FromArgb(If(blnHot, 150, 90), Color.White)
            Dim clrBottom As Color = Color.FromArgb(110, Color.Black)
            If blnActive Then
                clrTop = Color.FromArgb(If(blnHot, 110, 150), Color.Black)
                clrBottom = Color.FromArgb(210, Color.Black)
            End If
            Using br As New Drawing2D.LinearGradientBrush(rct, clrTop, clrBottom, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(br, rct)
            End Using
            Using pen As New Pen(Color.FromArgb(140, Color.Black))
                g.DrawLine(pen, rct.Left, rct.Top, rct.Right, rct.Top)
            End Using
        End Sub

        Private Sub DrawContent(ByVal g As Graphics, ByVal rct As Rectangle, ByVal img As Image, ByVal strText As String, ByVal style As NaviLayoutStyle, ByVal fnt As Font)
            Dim intImage As Integer = Math.Min(rct.Height - 12, 32)
            Dim x As Integer = rct.Left + 6
            If img IsNot Nothing AndAlso style <> NaviLayoutStyle.TextOnly AndAlso intImage > 0 Then
                If style = NaviLayoutStyle.ImageOnly Then x = rct.Left + (rct.Width - intImage) \ 2
                g.DrawImage(img, New Rectangle(x, rct.Top + (rct.Height - intImage) \ 2, intImage, intImage))
                x += intImage + 6
            End If
            If style <> NaviLayoutStyle.ImageOnly AndAlso rct.Right - x > 2 Then
                TextRenderer.DrawText(g, strText, fnt, New Rectangle(x, rct.Top, rct.Right - x - 2, rct.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End If
        End Sub

        Private Sub DrawArrow(ByVal g As Graphics, ByVal rct As Rectangle, ByVal direction As ArrowDirection)
            Using br As New SolidBrush(ForeColor)
                Global.melteLix.ArrowGlyph.DrawArrow(g, br, New Point(rct.Left + rct.Width \ 2, rct.Top + rct.Height \ 2), direction, 4)
            End Using
        End Sub

#End Region

    End Class

End Namespace
