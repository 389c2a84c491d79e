' Hosts child forms as borderless controls inside a content panel and draws a strip of tabs above
' it, one tab per shown form, with four small buttons at its right end for a form-list menu,
' previous, next and close. AddForm reparents a form into Content and gives it a running id, which
' becomes the id of both a tab and a context-menu entry; the form's Closing handler later uses
' that id to remove both. Activation from a mouse click, the buttons or the list menu runs the
' same steps: tabs reset, menu checks cleared, the matching entry checked, SetFormActive on the
' tab, then a repaint. Painting positions the tabs from nFirstVisibleTab onward, and the mouse
' handlers hit-test only those tabs. Option Compare Text makes every = string comparison in the
' file case-insensitive.
Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Collections
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports melteLix.Helper

''' <summary>
''' Design-time helper attached to dormevanMdiManager through its Designer attribute, used only to
''' trim the property grid.
''' </summary>
Public Class dormevanMdiManagerDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner

    ''' <summary>
    ''' The base call fills the dictionary first; each Remove then drops that property by name so
    ''' the designer does not show it for this control.
    ''' </summary>
    Protected Overrides Sub PreFilterProperties(ByVal properties As IDictionary)
        MyBase.PreFilterProperties(properties)
        properties.Remove("AllowDrop")
        properties.Remove("ImeMode")
        properties.Remove("TabIndex")
        properties.Remove("TabStop")
        properties.Remove("RightToLeft")
        properties.Remove("DataBindings")
        properties.Remove("DynamicProperties")
        properties.Remove("AccessibleName")
        properties.Remove("AccessibleDescription")
        properties.Remove("AccessibleRole")
    End Sub
End Class

''' <summary>
''' Tab-strip MDI host: child forms live in the Content panel, and the strip above it is painted by
''' this control rather than built from child controls, except for the four ButtonMini navigators.
''' </summary>
<DefaultEvent("ChildFormAdded"), ToolboxItem(True), Designer(GetType(dormevanMdiManagerDesigner)), Description("Mdi Manager")> Public Class dormevanMdiManager
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' Pixels left of the first drawn tab; DrawTabs starts its x position here.
    ''' </summary>
    Const LEFT_PADDING As Integer = 10
    ''' <summary>
    ''' Id handed to the next form added; it grows by one per AddForm and goes back to 0 when no
    ''' tabs remain or all forms are closed, so ids are reused after the strip empties.
    ''' </summary>
    Dim nFormRunning As Integer = 0
    ''' <summary>
    ''' Index of the leftmost tab that is drawn and hit-tested; ActiveTabIsVisible recomputes it on
    ''' each paint.
    ''' </summary>
    Dim nFirstVisibleTab As Integer = 0

    'buttons
    Dim m_Content As Panel
    ''' <summary>
    ''' The four navigator buttons are laid out left to right in NavRect by SetButtonLocation and
    ''' stay hidden while there are no tabs.
    ''' </summary>
    Dim butPrevious As ButtonMini
    Dim butNext As ButtonMini
    Dim butClose As ButtonMini
    Dim butMdiList As ButtonMini

    'menu control
    Dim ctxMenu As ContextMenu
    ''' <summary>
    ''' The Close All entry and the separator after it come first in ctxMenu; every later entry
    ''' stands for one form and carries that form's id.
    ''' </summary>
    Dim mnuCloseAll As MenuItemEx
    Dim mnuBreak As MenuItemEx

    Private _ShowNumbers As Boolean = False
    Private _ShowMSGNoDuplicate As Boolean = False
    ''' <summary>
    ''' Font reads and writes this field, not the base control's font.
    ''' </summary>
    Private m_Font As Font = New System.Drawing.Font("Book Antiqua", 9, FontStyle.Regular)
    Dim m_WarnBeforeChildClose As Boolean = False
    Dim m_LineBreakHeight As Integer = 2
    Private m_FrameBackColor As System.Drawing.Color = System.Drawing.Color.WhiteSmoke
    Private m_UseColorGradient As Boolean = False
    Private m_TabBorderColor As System.Drawing.Color = System.Drawing.SystemColors.Control
    Private m_AllowCloseWhenDbClick As Boolean = True
    Private m_TabColor As System.Drawing.Color = System.Drawing.SystemColors.Control
    ''' <summary>
    ''' Created with the owner passed in, before the constructor body runs.
    ''' </summary>
    Dim m_TabForms As dormevanTabFormCollection = New dormevanTabFormCollection(Me)
    Dim m_TabHeight As Integer = 23
    ''' <summary>
    ''' Dock is set to Fill here, matching the DefaultValue(5) on the Dock property, since
    ''' DockStyle.Fill has the value 5.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.TabStop = False
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.m_Content = New Panel
        Me.ctxMenu = New System.Windows.Forms.ContextMenu
        Me.mnuCloseAll = New MenuItemEx
        Me.mnuBreak = New MenuItemEx
        Me.butPrevious = New ButtonMini
        Me.butNext = New ButtonMini
        Me.butClose = New ButtonMini
        Me.butMdiList = New ButtonMini
        Me.SuspendLayout()

        '
        'm_Content
        '
        Me.m_Content.BackColor = System.Drawing.Color.Transparent
        Me.m_Content.Location = New System.Drawing.Point(0, m_TabHeight + m_LineBreakHeight)
        Me.m_Content.Size = New System.Drawing.Size(Me.Width, Me.Height - m_TabHeight - m_LineBreakHeight)
        Me.m_Content.Parent = Me

        '
        'butPrevious
        '
        Me.butPrevious.Visible = False
        Me.butPrevious.BackColor = m_FrameBackColor
        Me.butPrevious.Image = System.Drawing.Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("melteLix.PreviousDisable.bmp"))
        Me.butPrevious.ImageTransparent = System.Drawing.Color.White
        Me.butPrevious.ToolTipText = "Previo"
        Me.butPrevious.Name = "butPrevious"
        AddHandler Me.butPrevious.Click, AddressOf Me.butPrevious_Click
        Me.butPrevious.Parent = Me

        '
        'butNext
        '
        Me.butNext.Visible = False
        Me.butNext.BackColor = m_FrameBackColor
        Me.butNext.Image = System.Drawing.Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("melteLix.NextDisable.bmp"))
        Me.butNext.ImageTransparent = System.Drawing.Color.White
        Me.butNext.ToolTipText = "Siguiente"
        Me.butNext.Name = "butNext"
        AddHandler Me.butNext.Click, AddressOf Me.butNext_Click
        Me.butNext.Parent = Me

        '
        'butClose
        '
        Me.butClose.Visible = False
        Me.butClose.BackColor = m_FrameBackColor
        Me.butClose.Image = System.Drawing.Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("melteLix.Close.bmp"))
        Me.butClose.ImageTransparent = System.Drawing.Color.White
        Me.butClose.ToolTipText = "Cerrar"
        Me.butClose.Name = "butClose"
        AddHandler Me.butClose.Click, AddressOf Me.butClose_Click
        Me.butClose.Parent = Me

        '
        'butMdiList
        '
        Me.butMdiList.Visible = False
        Me.butMdiList.BackColor = m_FrameBackColor
        Me.butMdiList.Image = System.Drawing.Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("melteLix.MdiListEnable.bmp"))
        Me.butMdiList.ImageTransparent = System.Drawing.Color.White
        Me.butMdiList.ToolTipText = "Control"
        Me.butMdiList.Name = "butMdiList"
        AddHandler Me.butMdiList.Click, AddressOf Me.butMdiList_Click
        Me.butMdiList.ContextMenu = ctxMenu
        Me.butMdiList.Parent = Me

        '
        'mnuCloseAll
        '
        Me.mnuCloseAll.Text = "Cerrar todo..."
        AddHandler Me.mnuCloseAll.Click, AddressOf Me.mnuCloseAll_Click

        Me.mnuBreak.Text = "-"
        Me.ctxMenu.MenuItems.AddRange(New MenuItemEx() {Me.mnuCloseAll, Me.mnuBreak})

        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Parent of every hosted form; FormChange docks each form to fill it, and FormExists and
    ''' CloseAllForm walk its Controls.
    ''' </summary>
    <Browsable(False), Description("MdiChild Keeper."), Category("Tab")> _
      Public ReadOnly Property Content() As Panel
        Get
            Return m_Content
        End Get
    End Property

    ''' <summary>
    ''' When True, AddForm appends the form's id to its Text for every form after the first.
    ''' </summary>
    Public Property ShowNumbers() As Boolean
        Get
            Return _ShowNumbers
        End Get
        Set(ByVal Value As Boolean)
            _ShowNumbers = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, adding a second form with the same name and AllowDuplicate False shows a message
    ''' before switching to the existing tab.
    ''' </summary>
    Public Property ShowMSGNoDuplicate() As Boolean
        Get
            Return _ShowMSGNoDuplicate
        End Get
        Set(ByVal Value As Boolean)
            _ShowMSGNoDuplicate = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides the Close All entry together with its separator, so the menu never keeps a
    ''' separator with nothing above it.
    ''' </summary>
    Public Property ShowCloseAll() As Boolean
        Get
            Return mnuCloseAll.Visible
        End Get
        Set(ByVal Value As Boolean)
            mnuCloseAll.Visible = Value
            mnuBreak.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by form_Closing to ask for confirmation before a hosted form closes.
    ''' </summary>
    <DefaultValue(False), Description("Warning before close child form."), Category("Tab"), Browsable(True)> Public Property WarnBeforeChildClose() As Boolean
        Get
            Return m_WarnBeforeChildClose
        End Get
        Set(ByVal Value As Boolean)
            m_WarnBeforeChildClose = Value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue matches the AppWorkspace color set in the constructor, so the designer does not
    ''' serialize it unless changed.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), "AppWorkspace"), Browsable(True), Description("BackColor of mdi control.")> Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
        End Set
    End Property

    <Category("Layout"), DefaultValue(5), Description("The docking location of control."), Browsable(True)> Overrides Property Dock() As DockStyle
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal Value As DockStyle)
            MyBase.Dock = Value
        End Set
    End Property

    ''' <summary>
    ''' Four 15-pixel buttons plus a 5-pixel border give a 65-pixel area at the right end of the
    ''' frame. For a 500-pixel-wide control X is 435, and the height leaves out the line break, so
    ''' with defaults it is 23.
    ''' </summary>
    <Browsable(False), Description("Get the Navigator area.")> Public ReadOnly Property NavRect() As Rectangle
        Get
            Dim w As Integer = 15
            Dim nNavigators As Integer = 4
            Dim nBorder As Integer = 5
            Dim nTotalWidth As Integer = (nNavigators * w) + nBorder
            Dim r As Rectangle = Me.FrameRect

            r.X = Me.FrameRect.Width - nTotalWidth
            r.Width = nTotalWidth
            r.Height = r.Height - LineBreakHeight

            Return r
        End Get
    End Property

    ''' <summary>
    ''' Client area below the tab strip; with default heights it starts at y 25 and is 25 pixels
    ''' shorter than the control.
    ''' </summary>
    <Browsable(False), Description("Get the rectangle that represent area of form.")> Public ReadOnly Property FormRect() As Rectangle
        Get
            Dim r As Rectangle = Me.ClientRectangle

            r.Y = r.Y + (m_TabHeight + m_LineBreakHeight)
            r.Height = r.Height - (m_TabHeight + m_LineBreakHeight)

            Return r
        End Get
    End Property

    ''' <summary>
    ''' Top band holding the tabs and the line break under them, 25 pixels high with defaults.
    ''' </summary>
    <Browsable(False), Description("Get the rectangle area of top frame that contains tab form.")> Public ReadOnly Property FrameRect() As Rectangle
        Get
            Dim r As Rectangle = Me.ClientRectangle

            r.Height = m_TabHeight + m_LineBreakHeight

            Return r
        End Get
    End Property

    Overrides Property Font() As Font
        Get
            Return m_Font
        End Get
        Set(ByVal Value As Font)
            m_Font = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting it reruns the resize layout so Content and the buttons move down or up with the
    ''' strip.
    ''' </summary>
    <DefaultValue(2), Description("Height of line break."), Category("Tab")> Public Property LineBreakHeight() As Integer
        Get
            Return m_LineBreakHeight
        End Get
        Set(ByVal Value As Integer)
            m_LineBreakHeight = Value
            Me.OnResize(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Chooses nFirstVisibleTab so the active tab can be drawn. Every path returns False; its
    ''' effect is the update to nFirstVisibleTab.
    ''' </summary>
    Private Function ActiveTabIsVisible() As Boolean
        ' An empty strip resets scrolling to the first tab.
        If TabCount = 0 Then
            nFirstVisibleTab = 0
            Return False
        End If
        Dim FormWidth As Integer
        Dim FrameWidth As Integer
        Dim AllTabWidth As Integer
        Dim nActivePos As Integer
        Dim bRight As Boolean = True

        ' -1 when no tab is active; then the loop below sums every tab's width.
        nActivePos = GetIndexTabActive()

        AllTabWidth = 0

        ' AllTabWidth becomes the width of all tabs up to and including the active one.
        For i As Integer = 0 To m_TabForms.Count - 1
            AllTabWidth = AllTabWidth + m_TabForms.Item(i).Width

            If nActivePos = i Then
                Exit For
            End If
        Next i
        ' The space for tabs is the frame width less the 65-pixel navigator area.
        FormWidth = Me.NavRect.Width
        FrameWidth = Me.FrameRect.Width

        ' Only when the tabs up to the active one overflow does the first visible tab move;
        ' otherwise scrolling returns to 0.
        If AllTabWidth > (FrameWidth - FormWidth) Then
            ' From an unscrolled strip the active tab jumps straight to the left edge.
            If nFirstVisibleTab = 0 Then
                nFirstVisibleTab = nActivePos
            Else
                Dim nSteps, nLastForm, nWidthAux, m As Integer

                nSteps = 0
                'Se suman los anchos de las pestañas que no entran en el frame
                'hasta la pestaña activa
                nLastForm = 0
                nWidthAux = 0

                ' Walks the tabs before the active one in pages: each time the running width
                ' passes the space, that tab becomes the new start and the running width restarts
                ' from it. With 100-pixel tabs, a 400-pixel frame (335 usable) and tab 5 active,
                ' the width passes 335 at tab 3, restarts at 165, and tab 4 keeps it under, so
                ' nFirstVisibleTab becomes 3.
                For m = 0 To nActivePos - 1
                    nWidthAux = nWidthAux + m_TabForms.Item(m).Width
                    If nWidthAux > FrameWidth - FormWidth Then
                        nSteps = nSteps + 1
                        nLastForm = m
                        nWidthAux = m_TabForms.Item(m).Width + FormWidth
                    End If
                Next m

                nFirstVisibleTab = nLastForm

            End If
            Return False
        End If
        nFirstVisibleTab = 0
        Return False
    End Function

    ''' <summary>
    ''' Counts tabs, not hosted forms; a form added with Show False is in Content but not counted
    ''' here.
    ''' </summary>
    <Browsable(False), Category("Tab")> Public ReadOnly Property TabCount() As Integer
        Get
            Return m_TabForms.Count()
        End Get
    End Property

    <Category("Tab"), DefaultValue(GetType(Color), "WhiteSmoke"), _
    Description("Back color of tab frame.")> Public Property FrameBackColor() As System.Drawing.Color
        Get
            Return m_FrameBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)

            ' Comparing ARGB values skips work when the color is the same even if one is a named
            ' color and the other is not.
            If m_FrameBackColor.ToArgb <> Value.ToArgb Then
                m_FrameBackColor = Value

                Dim ctrl As Control

                For Each ctrl In Me.Controls
                    ' The type names are compared as strings, so only controls whose type is
                    ' exactly ButtonMini get the new color.
                    If ctrl.GetType().ToString() = GetType(ButtonMini).ToString() Then
                        CType(ctrl, ButtonMini).BackColor = Value
                    End If
                Next

                Me.Invalidate(False)
            End If
        End Set
    End Property

    <Description("Set to true if fill with gradiant mode.")> _
     <DefaultValue(False)> _
        <Category("Tab")> Public Property UseColorGradient() As Boolean
        Get
            Return m_UseColorGradient
        End Get

        Set(ByVal Value As Boolean)
            ' The new value is stored in design mode too, but the repaint happens only at run
            ' time.
            If m_UseColorGradient <> Value Then
                m_UseColorGradient = Value
                If Not Me.DesignMode Then
                    Me.Invalidate(False)
                End If
            End If
        End Set
    End Property

    <DefaultValue(GetType(Color), "Control"), Category("Tab"), Description("Tab border color of tab form")> Public Property TabBorderColor() As System.Drawing.Color
        Get
            Return m_TabBorderColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Same ARGB check as FrameBackColor, so an equal color does not trigger a repaint.
            If m_TabBorderColor.ToArgb <> Value.ToArgb Then
                m_TabBorderColor = Value
                Me.Invalidate(False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read by OnDoubleClick; when False a double click on a tab does nothing.
    ''' </summary>
    <Description("Allow close form when double click on tab."), DefaultValue(True), Category("Tab")> Public Property AllowCloseWhenDbClick() As Boolean
        Get
            Return m_AllowCloseWhenDbClick
        End Get
        Set(ByVal Value As Boolean)
            m_AllowCloseWhenDbClick = Value
        End Set
    End Property


    <DefaultValue(GetType(Color), "Control"), Category("Tab"), Description("Back color of tab form")> Public Property TabColor() As System.Drawing.Color
        Get
            Return m_TabColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' In design mode only the field changes; existing tabs keep their old BackColor.
            If m_TabColor.ToArgb <> Value.ToArgb Then
                m_TabColor = Value
                If Not Me.DesignMode Then
                    For i As Integer = 0 To m_TabForms.Count - 1
                        m_TabForms.Item(i).BackColor = Value
                    Next
                    Me.Invalidate(False)
                End If
            End If
        End Set
    End Property

    <Browsable(False), Description("Collection of dormevanTabForm."), Category("Tab")> Public ReadOnly Property TabForms() As dormevanTabFormCollection
        Get
            Return m_TabForms
        End Get
    End Property

    ''' <summary>
    ''' DefaultEvent on the class makes this the event the designer wires on double click.
    ''' </summary>
    <Description("Occurs when child form added."), Category("Mdi Manager")> Public Event ChildFormAdded As EventHandler

    ''' <summary>
    ''' The sender argument is ignored; the event is always raised with this control as its sender.
    ''' </summary>
    Protected Overridable Sub OnChildFormAdded(ByVal sender As Object, _
     ByVal e As EventArgs)
        RaiseEvent ChildFormAdded(Me, e)
    End Sub

    ''' <summary>
    ''' Like LineBreakHeight, changing it reruns the resize layout.
    ''' </summary>
    <Description("Get or set tab height of mdi child."), DefaultValue(23), Category("Tab")> Public Property TabHeight() As Integer
        Get
            Return m_TabHeight
        End Get
        Set(ByVal Value As Integer)
            m_TabHeight = Value
            Me.OnResize(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Buttons are placed first, then Content is moved just below the strip and sized to the rest
    ''' of the control, then the strip is repainted.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Me.SetButtonLocation()
        Me.m_Content.Location = New System.Drawing.Point(0, m_TabHeight + m_LineBreakHeight)
        Me.m_Content.Size = New System.Drawing.Size(Me.Width, Me.Height - m_TabHeight - m_LineBreakHeight)
        Me.Invalidate(False)
    End Sub

    ''' <summary>
    ''' Closing the hit form raises its Closing event, so form_Closing handles any warning and the
    ''' removal of its tab.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        ' Let the base OnDoubleClick handler fire the double-click event.
        MyBase.OnDoubleClick(e)
        If m_AllowCloseWhenDbClick Then
            Dim p As Point ' Contains the mouse position.

            ' Get the mouse position.
            p = Me.PointToClient(Cursor.Position)

            Dim nActiveTab As Integer

            nActiveTab = GetIndexTabActive()

            '
            ' Iterate through the tab rectangles to
            ' find the one clicked.
            '
            For i As Integer = nFirstVisibleTab To m_TabForms.Count - 1
                ' The mouse position comes from Cursor.Position turned into client coordinates,
                ' because double-click arguments carry no location.
                Dim tb As dormevanTabForm = m_TabForms(i)
                If tb.HitTest(p) Then
                    tb.OwnerForm.Close()
                    Exit For
                End If
            Next i
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim nActiveTab As Integer

        nActiveTab = GetIndexTabActive()

        ' Iterate through the tab rectangles to
        ' find the one clicked.

        For i As Integer = nFirstVisibleTab To m_TabForms.Count - 1
            ' Only tabs from nFirstVisibleTab on are tested, as earlier ones are not drawn.
            Dim ta As dormevanTabForm = m_TabForms(i)
            If ta.HitTest(New Point(e.X, e.Y)) Then
                ' Is the clicked tab already active?
                If nActiveTab = i Then
                    Exit For
                Else
                    ' Deactivate all the tabs.
                    m_TabForms.ResetActiveTabForms()
                    Me.ResetSubMdiCheck()
                    Me.SubMdiCheckAt(ta.FormId)
                    ta.SetFormActive()
                    Me.Invalidate(False)
                End If
                Exit For
            End If
        Next i
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' With no tabs nothing is drawn over the background, so only BackColor shows.
        If m_TabForms.Count > 0 Then
            Me.DrawFrameTabs(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Clipping to FrameRect keeps tab drawing out of the area where Content sits.
    ''' </summary>
    Private Sub DrawFrameTabs(ByVal g As Graphics)
        g.SetClip(Me.FrameRect)

        Dim bsh As SolidBrush = New SolidBrush(m_FrameBackColor)
        g.FillRectangle(bsh, Me.FrameRect)
        bsh.Dispose()
        ' Order matters: the navigator area is filled last so it covers any tab that runs under
        ' the buttons.
        Call DrawLineBreak(g)
        Call Me.DrawTabs(g)
        Call DrawNavigators(g)
    End Sub

    ''' <summary>
    ''' Tab Location is assigned here, during painting, so tab positions change only when the
    ''' control repaints.
    ''' </summary>
    Private Sub DrawTabs(ByVal g As Graphics)
        Dim bshow As Boolean, xPos As Integer

        xPos = LEFT_PADDING
        bshow = ActiveTabIsVisible()

        If nFirstVisibleTab < 0 Then
            Exit Sub
        End If
        If nFirstVisibleTab = 0 Then
            bshow = True
        End If

        ' Tabs before nFirstVisibleTab are skipped; the rest are laid left to right from x 10,
        ' each at the top of the strip, with y equal to the line-break height.
        For i As Integer = nFirstVisibleTab To m_TabForms.Count - 1

            Dim ta As dormevanTabForm = m_TabForms(i)
            ta.Location = New Point(xPos, m_LineBreakHeight)
            ta.Draws(g, m_UseColorGradient)
            xPos = xPos + ta.Width
        Next i
    End Sub

    ''' <summary>
    ''' Paints a plain block behind the four buttons in the frame color.
    ''' </summary>
    Private Sub DrawNavigators(g As Graphics)
        Dim bsh As SolidBrush = New SolidBrush(m_FrameBackColor)
        g.FillRectangle(bsh, Me.NavRect)
        bsh.Dispose()
    End Sub

    ''' <summary>
    ''' Called after adds, removals and resizes so the buttons follow NavRect and appear only while
    ''' tabs exist.
    ''' </summary>
    Private Sub SetButtonLocation()

        If m_TabForms.Count() > 0 Then

            Dim nX As Integer
            Dim r As Rectangle

            r = Me.NavRect
            nX = r.X
            ' Buttons sit 2 pixels below the top of the navigator area, placed in the order list,
            ' previous, next, close.
            r.Y = r.Y + 2

            butMdiList.Visible = True
            butMdiList.Location = New Point(nX, r.Y)
            nX = nX + butMdiList.Width

            butPrevious.Visible = True
            butPrevious.Location = New Point(nX, r.Y)
            nX = nX + butPrevious.Width

            butNext.Visible = True
            butNext.Location = New Point(nX, r.Y)
            nX = nX + butNext.Width

            butClose.Visible = True
            butClose.Location = New Point(nX, r.Y)
        Else
            butMdiList.Visible = False
            butPrevious.Visible = False
            butNext.Visible = False
            butClose.Visible = False
            ' An empty strip restarts form ids at 0.
            nFormRunning = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the strip between the bottom of the tabs and the bottom of the frame in the tab border
    ''' color; with defaults that is y 23, height 2.
    ''' </summary>
    Private Sub DrawLineBreak(g As Graphics)
        Dim r As Rectangle = Me.FrameRect()

        r.Y = m_TabHeight
        r.Height = r.Height - m_TabHeight

        Dim bsh As SolidBrush = New SolidBrush(m_TabBorderColor)
        g.FillRectangle(bsh, r)
        bsh.Dispose()
    End Sub

    ''' <summary>
    ''' Nothing happens when the first tab is active or when none is.
    ''' </summary>
    Private Sub GoPreviousTab()
        Dim nActiveIndex As Integer, nPrevoIndex As Integer
        nActiveIndex = GetIndexTabActive()
        nPrevoIndex = nActiveIndex - 1
        If nPrevoIndex > -1 Then
            SetActiveForm(nPrevoIndex)
        End If
    End Sub

    ''' <summary>
    ''' With no active tab the index -1 becomes 0, so Next activates the first tab.
    ''' </summary>
    Private Sub GoNextTab()
        Dim nActiveIndex As Integer, nNextIndex As Integer
        nActiveIndex = GetIndexTabActive()
        nNextIndex = nActiveIndex + 1
        If nNextIndex < m_TabForms.Count Then
            SetActiveForm(nNextIndex)
        End If
    End Sub

    ''' <summary>
    ''' Shared activation path for the buttons and SetTabActive; it uncheck all menu entries before
    ''' checking the one with this tab's FormId.
    ''' </summary>
    Private Sub SetActiveForm(index As Integer)

        Dim tf As dormevanTabForm
        tf = CType(m_TabForms.Item(index), dormevanTabForm)
        m_TabForms.ResetActiveTabForms()
        Me.ResetSubMdiCheck()
        Me.SubMdiCheckAt(tf.FormId)

        tf.SetFormActive()
        Me.Invalidate(False)

    End Sub

    ''' <summary>
    ''' Looks in Content, so forms added with Show False are found too.
    ''' </summary>
    Public Function FormExists(formName As String) As Boolean

        Dim result As Boolean = False

        ' Every control in Content is cast to dormevanBaseForm, and names are compared
        ' case-insensitively.
        For i As Integer = 0 To Me.Content.Controls.Count - 1
            If CType(Me.Content.Controls(i), dormevanBaseForm).Name.ToUpper = formName.ToUpper Then
                result = True
                Exit For
            End If
        Next i
        Return result

    End Function

    ''' <summary>
    ''' Returns Nothing when no tab is active; butClose_Click relies on that.
    ''' </summary>
    Public Function ActiveForm() As dormevanBaseForm

        Dim form As dormevanBaseForm = Nothing, nActiveTab As Integer

        nActiveTab = GetIndexTabActive()
        If nActiveTab > -1 Then
            form = m_TabForms(nActiveTab).OwnerForm
        End If
        Return form

    End Function

    ''' <summary>
    ''' First tab whose IsActive is True, or -1 if none.
    ''' </summary>
    Private Function GetIndexTabActive() As Integer

        Dim nActive As Integer = -1

        For i As Integer = 0 To m_TabForms.Count - 1
            If m_TabForms(i).IsActive Then
                nActive = i
                Exit For
            End If
        Next i
        Return nActive
    End Function

    ''' <summary>
    ''' Names match after lowercasing and trimming, so extra spaces or case differences still match.
    ''' </summary>
    Public Function SetTabActive(formName As String) As dormevanBaseForm

        Dim nActive As Integer = -1
        Dim i As Integer
        Dim tab As dormevanTabForm = Nothing
        Try
            For i = 0 To m_TabForms.Count - 1
                tab = m_TabForms(i)

                If tab.FormName.ToLower.Trim = formName.ToLower.Trim Then
                    nActive = i
                    Exit For
                End If

            Next
            If nActive > -1 Then
                SetActiveForm(nActive)
            End If

        Catch ex As System.Exception
            ' An exception during the search or activation is only shown in a message box; the
            ' result still depends on whether a match was found before it.
            MsgBox(ex.Message)
        End Try
        ' When no name matches, Nothing is returned.
        If nActive < 0 Then Return Nothing
        Return tab.Form

    End Function

    ''' <summary>
    ''' A form whose name is already hosted is not added again when AllowDuplicate is False; its
    ''' existing tab is made active instead.
    ''' </summary>
    Public Sub AddForm(form As dormevanBaseForm, Optional Show As Boolean = True)
        If form.AllowDuplicate = False AndAlso Me.FormExists(form.Name) Then
            If Me._ShowMSGNoDuplicate Then
                MessageBox.Show("This form not supported duplicate, AllowDuplicate=false", form.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Me.SetTabActive(form.Name)
            Return
        End If

        m_TabForms.ResetActiveTabForms()

        ' The suffix is the id this form will get: the first form keeps its Text, the next one
        ' gets " 1" appended, and so on.
        If Me._ShowNumbers Then
            If nFormRunning > 0 Then
                form.Text = form.Text + (" " + nFormRunning.ToString)
            End If
        End If

        ' Attached before the form becomes visible so every later close is routed to form_Closing.
        AddHandler form.Closing, AddressOf form_Closing

        FormChange(form)

        ' When Show is False the form is still placed in Content and uses up an id, but gets no
        ' tab and no menu entry.
        If Show Then
            Dim tab As dormevanTabForm = New dormevanTabForm(form, nFormRunning, True, Me, form.Name)
            Me.TabForms.Add(tab)
            tab.SetFormActive()
            AddMdiList(form.Text, nFormRunning, form.Name)
        End If

        ' The id is advanced after the tab and menu entry are created, so both carry the same
        ' number.
        nFormRunning = (nFormRunning + 1)
        SetButtonLocation()
        Me.Invalidate(False)

        OnChildFormAdded(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' TopLevel must be False before Parent is set, since WinForms refuses to add a top-level form
    ''' to another control.
    ''' </summary>
    Private Sub FormChange(form As dormevanBaseForm)
        form.TopLevel = False
        form.TopMost = False
        form.FormBorderStyle = FormBorderStyle.None
        form.WindowState = FormWindowState.Normal
        form.StartPosition = FormStartPosition.Manual
        form.Location = New Point(0, 0)
        form.Size = Me.m_Content.Size()
        form.Dock = System.Windows.Forms.DockStyle.Fill
        form.Parent = Me.Content
        form.Visible = True
    End Sub

    ''' <summary>
    ''' Unchecks existing entries first so only the new entry is checked.
    ''' </summary>
    Private Sub AddMdiList(menuText As String, formID As Integer, FormName As String)
        Me.ResetSubMdiCheck()
        Dim Item As MenuItemEx = New MenuItemEx()
        Item.Text = menuText
        Item.FormId = formID
        Item.FormName = FormName
        Item.Checked = True
        AddHandler Item.Click, AddressOf subMdiList_Click
        Me.ctxMenu.MenuItems.Add(Item)
    End Sub

    ''' <summary>
    ''' Removes the tab with this id, then activates a neighbour using the removed index before the
    ''' loop can continue over the changed collection.
    ''' </summary>
    Private Sub ReMoveTabForm(formId As Integer)
        For i As Integer = 0 To m_TabForms.Count - 1
            Dim tb As dormevanTabForm = m_TabForms(i)
            If tb.FormId = formId Then
                m_TabForms.Remove(tb)
                Me.ShowNextTabForm(i)
                Me.Invalidate(False)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Activates the tab left of the removed one, or the last tab when the first was removed:
    ''' removing index 0 of three tabs leaves two and activates index 1.
    ''' </summary>
    Private Sub ShowNextTabForm(nLastPositionTab As Integer)

        Dim nCount As Integer = m_TabForms.Count
        If nCount > 0 Then
            Dim nNextTabIndex As Integer = CInt(IIf(nLastPositionTab - 1 >= 0, nLastPositionTab - 1, nCount - 1))

            Dim tb As dormevanTabForm = CType(m_TabForms.Item(nNextTabIndex), dormevanTabForm)
            'DeActive all form
            m_TabForms.ResetActiveTabForms()
            Me.SubMdiCheckAt(tb.FormId)
            tb.SetFormActive()
        End If
    End Sub

    ''' <summary>
    ''' An empty Content gives a zero-length array, so the dispose loop does nothing.
    ''' </summary>
    Public Sub CloseAllForm()
        ' Child forms are removed from Content and disposed, not closed, so form_Closing and
        ' its warning do not run for them.
        Dim forms(Content.Controls.Count - 1) As Control
        ' Copying out first lets the forms be disposed without iterating Content.Controls while it
        ' changes.
        Content.Controls.CopyTo(forms, 0)
        Content.Controls.Clear()
        For Each ctrl As Control In forms
            ctrl.Dispose()
        Next
        Me.m_TabForms.Clear()
        Me.ClearMdiList()
        ' With no tabs left this hides the buttons and already zeroes nFormRunning.
        Me.SetButtonLocation()
        nFormRunning = 0
        Me.Invalidate(False)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Handler for each hosted form's Closing event.
    ''' </summary>
    Private Sub form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)

        Dim nActiveTab As Integer
        If m_WarnBeforeChildClose Then
            Dim form As dormevanBaseForm = CType(sender, dormevanBaseForm)
            ' Cancelling here stops the close, so the form and its tab stay.
            If MessageBox.Show("¿Desea cerrar la ventana [" & form.Text & "] ?", "Cerrar", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            Else
                e.Cancel = False
            End If
        End If

        ' The tab and menu entry removed are those of the closing form's tab, found by its
        ' FormId. A cancelled close returns above and leaves both in place.
        nActiveTab = -1
        For i As Integer = 0 To m_TabForms.Count - 1
            ' The tab is found by reference to the closing form, not by name, so duplicates of one
            ' form are told apart.
            If m_TabForms(i).OwnerForm Is sender Then
                nActiveTab = i
                Exit For
            End If
        Next i
        If nActiveTab > -1 Then
            Dim nFormId As Integer
            nFormId = m_TabForms(nActiveTab).FormId()
            Me.ReMoveTabForm(nFormId)
            Me.RemoveMdiListAt(nFormId)
            Me.SetButtonLocation()
        End If
    End Sub

    ''' <summary>
    ''' Each form entry in the list menu carries its form's id, used here to find the tab.
    ''' </summary>
    Private Sub subMdiList_Click(sender As Object, e As EventArgs)
        Dim menuId As Integer = CType(sender, MenuItemEx).FormId

        Dim Tab As dormevanTabForm = m_TabForms.FindTab(menuId)
        ' If no tab has that id the click does nothing.
        If Tab IsNot Nothing Then
            ' Deactivate all the tabs.
            m_TabForms.ResetActiveTabForms()
            Me.ResetSubMdiCheck()
            Me.SubMdiCheckAt(menuId)
            Tab.SetFormActive()
            Me.Invalidate(False)
        End If

    End Sub


    ''' <summary>
    ''' All entries, including Close All and the separator, are unchecked.
    ''' </summary>
    Private Sub ResetSubMdiCheck()
        For Each Item As MenuItemEx In Me.ctxMenu.MenuItems
            Item.Checked = False
        Next
    End Sub

    Private Sub SubMdiCheckAt(ByVal formId As Integer)
        For Each Item As MenuItemEx In Me.ctxMenu.MenuItems
            ' Entries with a negative FormId never match, and only the first matching entry is
            ' checked.
            If Item.FormId > -1 AndAlso Item.FormId = formId Then
                Item.Checked = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub RemoveMdiListAt(ByVal formId As Integer)
        For Each Item As MenuItemEx In Me.ctxMenu.MenuItems
            If Item.FormId = formId Then
                ' Leaving right after Remove keeps the loop from going on over a collection it has
                ' just changed.
                Me.ctxMenu.MenuItems.Remove(Item)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ClearMdiList()
        ' Form entries are gathered into al first so the disposal loop does not run while
        ' MenuItems is being enumerated.
        Dim al As ArrayList = New ArrayList()

        For Each Item As MenuItemEx In Me.ctxMenu.MenuItems
            If Item.FormId > -1 Then
                al.Add(Item)
            End If
        Next

        For i As Integer = 0 To al.Count - 1
            CType(al.Item(i), MenuItemEx).Dispose()
        Next
    End Sub

    Private Sub butClose_Click(sender As Object, e As EventArgs)
        Dim form As dormevanBaseForm = Me.ActiveForm
        If form IsNot Nothing Then
            form.Close()
        End If
    End Sub

    Private Sub butPrevious_Click(sender As Object, e As EventArgs)
        Me.GoPreviousTab()
    End Sub

    Private Sub butNext_Click(sender As Object, e As EventArgs)
        Me.GoNextTab()
    End Sub

    Private Sub butMdiList_Click(sender As Object, e As EventArgs)
        ' The point is the button's own width and height, so the menu opens at the button's
        ' bottom-right corner.
        Dim pnt As Point = New Point(Me.butMdiList.Size)
        Me.ctxMenu.Show(Me.butMdiList, pnt)
    End Sub

    Private Sub mnuCloseAll_Click(sender As Object, e As EventArgs)

        ' The confirmation is asked only when there is at least one tab; cancelling leaves every
        ' form open.
        If Me.m_TabForms.Count > 0 Then
            Dim result As DialogResult
            result = MessageBox.Show("¿Desea cerrar todas las ventanas?", "Cerrar Todo", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = DialogResult.OK Then
                Me.CloseAllForm()
            End If
        End If
    End Sub

End Class
