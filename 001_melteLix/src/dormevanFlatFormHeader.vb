' A flat title bar that a borderless form can host in place of its caption: a gradient TitlePanel
' with a title label, an application icon that opens a system menu, and information, minimize,
' maximize and close picture boxes that act on ParentForm. The constructor wires hover and press
' tinting to the four icons, and wires drag and double-click handling to the panel, label and
' application icon. A left press stores an anchor, each move shifts ParentForm by the cursor's
' offset from it, and release ends the drag. Start and every window action read ParentForm, so
' they need the control to be sitting on a form.
Option Compare Text

Imports System.ComponentModel

Partial Public Class dormevanFlatFormHeader
    Inherits System.Windows.Forms.UserControl

#Region " Eventos Generados "

    ''' <summary>
    ''' Information_Click follows a click on the information icon; Close_Click is raised only when
    ''' CloseWithCloseIcon is False, which leaves closing to the host.
    ''' </summary>
    Public Event Information_Click As System.EventHandler
    Public Event Close_Click As System.EventHandler

#End Region

#Region " Declaraciones "

    ''' <summary>
    ''' Values passed to OnPropertyChange; each of the three members makes it re-layout before
    ''' invalidating.
    ''' </summary>
    Public Enum FormCaptionProperty
        MaximizeBoxProperty
        MinimizeBoxProperty
        ControlBoxProperty
    End Enum

    ' private variables
    Private _MoveForm As Boolean = True
    ''' <summary>
    ''' When True, both the close icon and the close menu item close ParentForm; when False, the
    ''' icon raises Close_Click and the menu item does nothing.
    ''' </summary>
    Private _CloseWithIcon As Boolean = True

    ''' <summary>
    ''' Backing values returned by Color1, Color2 and BorderColor; TitlePanel gets a value only when
    ''' the matching setter runs.
    ''' </summary>
    Private _Color1 As Color = Color.LightSteelBlue
    Private _Color2 As Color = Color.SlateGray
    Private _BorderColor As Color = Color.SlateGray

    ''' <summary>
    ''' isMoving is True from a left press until the next release; moveAnchorPoint holds the press
    ''' position in the coordinates of the child control that received it.
    ''' </summary>
    Private isMoving As Boolean = False
    Private moveAnchorPoint As Point = Point.Empty

    ''' <summary>
    ''' Title font applied to lblText by Init and TitleFont, and also returned by the shadowed Font
    ''' property.
    ''' </summary>
    Private _TextFont As Font = New Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Private _TextColor As Color = Color.RoyalBlue
    Private _TextInfoIcon As String = "Información"

#End Region

#Region " Constructor "

    ''' <summary>
    ''' AssignEvents has to run after InitializeComponent, because AddHandler needs the child
    ''' controls to exist already.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' init
        AssignEvents()
        Init()
    End Sub

#End Region

#Region " Eventos "

    Private Sub infoIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles informationIcon.Click
        RaiseEvent Information_Click(Me, EventArgs.Empty)
    End Sub
    Private Sub minimizeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minimizeIcon.Click
        Me.ParentForm.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub maximizeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maximizeIcon.Click
        ' Toggles only when the parent form allows maximizing; the tooltip is then set to name the
        ' state a further click would give.
        If Me.ParentForm.MaximizeBox Then
            If Me.ParentForm.WindowState = FormWindowState.Maximized Then
                Me.ParentForm.WindowState = FormWindowState.Normal
                ToolTip1.SetToolTip(maximizeIcon, "Maximizar")
            Else
                Me.ParentForm.WindowState = FormWindowState.Maximized
                ToolTip1.SetToolTip(maximizeIcon, "Normal")
            End If
        End If
    End Sub
    ''' <summary>
    ''' With CloseWithCloseIcon False the form is left open and only the event is raised.
    ''' </summary>
    Private Sub closeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeIcon.Click
        If _CloseWithIcon Then
            Me.ParentForm.Close()
        Else
            RaiseEvent Close_Click(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub restoreMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles restoreMenuItem.Click
        Me.ParentForm.WindowState = FormWindowState.Normal
    End Sub
    Private Sub minimizeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minimizeMenuItem.Click
        Me.ParentForm.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub maximizeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maximizeMenuItem.Click
        Me.ParentForm.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Unlike the close icon, this raises no Close_Click when CloseWithCloseIcon is False.
    ''' </summary>
    Private Sub closeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeMenuItem.Click
        If _CloseWithIcon Then
            Me.ParentForm.Close()
        End If
    End Sub

    Private Sub appIco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles appIco.Click
        ' Restore is disabled while the form is Normal and enabled when it is minimized or
        ' maximized, and the menu then opens just below the application icon.
        If Me.ParentForm.WindowState = FormWindowState.Normal Then
            restoreMenuItem.Enabled = False
        Else
            restoreMenuItem.Enabled = True
        End If
        systemMenu.Show(Me, New Point(appIco.Left, appIco.Bottom))
    End Sub

    ''' <summary>
    ''' Re-lays out the child controls for caption-box changes, and always repaints.
    ''' </summary>
    Protected Overridable Sub OnPropertyChange(ByVal pProperty As FormCaptionProperty)
        ' If the ControlBox, MaximizeBox, or MinimizeBox
        ' properties change, re-layout the form.  Other
        ' property changes just invalidate.
        Select Case pProperty
            Case FormCaptionProperty.ControlBoxProperty, _
            FormCaptionProperty.MaximizeBoxProperty, _
            FormCaptionProperty.MinimizeBoxProperty
                PerformLayout()
        End Select

        Invalidate()
    End Sub

    Private Sub maximizeIcon_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maximizeIcon.MouseHover
        ' The state can also change through the menu or a double-click, so the tooltip is
        ' recomputed on hover instead of relying on the text set at click time.
        If Me.ParentForm.WindowState = FormWindowState.Maximized Then
            ToolTip1.SetToolTip(maximizeIcon, "Normal")
        Else
            ToolTip1.SetToolTip(maximizeIcon, "Maximizar")
        End If
    End Sub


    Private Sub controlIcon_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' Alpha 76 out of 255 lays a translucent tint of the system colour over the icon; MouseUp
        ' brings back the hover tint because the cursor is still over it.
        CType(sender, PictureBox).BackColor = Color.FromArgb(76, SystemColors.ControlLight)
    End Sub
    Private Sub controlIcon_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, PictureBox).BackColor = Color.Transparent
    End Sub
    Private Sub controlIcon_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        CType(sender, PictureBox).BackColor = Color.FromArgb(76, SystemColors.ControlDark)
    End Sub

    Private Sub controlIcon_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        CType(sender, PictureBox).BackColor = Color.FromArgb(76, SystemColors.ControlLight)
    End Sub

    ''' <summary>
    ''' These wrappers are attached to TitlePanel, lblText and appIco, so pressing anywhere on the
    ''' caption can drag the form when MoveForm is True.
    ''' </summary>
    Private Sub child_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then Me.MouseDownHandler(e)
    End Sub
    Private Sub child_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then Me.MouseUpHandler(e)
    End Sub
    Private Sub child_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then Me.MouseMoveHandler(e)
    End Sub
    Protected Sub MouseDownHandler(ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then
            ' A left press starts the drag; MouseMoveHandler moves the form by the cursor's
            ' offset from this anchor point.
            If e.Button = MouseButtons.Left Then
                isMoving = True
                ' e.X and e.Y are relative to the pressed child, and that child moves with the
                ' form. For example, with the press at (10,5) and the cursor moving to (14,3), the
                ' form moves 4 px right and 2 px up, which puts the cursor back at about (10,5)
                ' relative to the child.
                moveAnchorPoint = New Point(e.X, e.Y)
            End If
            ' Raises this control's own MouseDown to outside subscribers, passing coordinates that
            ' are relative to the child.
            MyBase.OnMouseDown(e)
        End If
    End Sub
    Protected Sub MouseMoveHandler(ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then
            If isMoving Then
                Me.ParentForm.Location = New Point(Me.ParentForm.Left - (moveAnchorPoint.X - e.X), Me.ParentForm.Top - (moveAnchorPoint.Y - e.Y))
            End If
            MyBase.OnMouseMove(e)
        End If
    End Sub
    Protected Sub MouseUpHandler(ByVal e As System.Windows.Forms.MouseEventArgs)
        If _MoveForm Then
            ' Clearing the flag stops later moves from shifting the form until the next left
            ' press.
            isMoving = False
            MyBase.OnMouseUp(e)
        End If
    End Sub
    Private Sub caption_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Checks the visibility of the maximize icon rather than ParentForm.MaximizeBox, so hiding
        ' the button also turns off double-click maximizing.
        If Me.MaximizeButton Then
            If Me.ParentForm.WindowState = FormWindowState.Maximized Then
                Me.ParentForm.WindowState = FormWindowState.Normal
            Else
                Me.ParentForm.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

#End Region

#Region " Metodos "

    ''' <summary>
    ''' Pushes the stored font and colour into the label, since the designer values would otherwise
    ''' stay in place.
    ''' </summary>
    Private Sub Init()
        lblText.Font = _TextFont
        lblText.ForeColor = _TextColor

        lblText.Refresh()

    End Sub

    ''' <summary>
    ''' The four window icons get only visual feedback. The panel, label and application icon get
    ''' drag and double-click handling, so a click on appIco both opens the menu and can start a
    ''' drag.
    ''' </summary>
    Private Sub AssignEvents()
        ' add event handlers for allowing the form to get moved by the users gesture
        AddHandler informationIcon.MouseEnter, AddressOf controlIcon_MouseEnter
        AddHandler informationIcon.MouseLeave, AddressOf controlIcon_MouseLeave
        AddHandler informationIcon.MouseUp, AddressOf controlIcon_MouseUp
        AddHandler informationIcon.MouseDown, AddressOf controlIcon_MouseDown

        AddHandler minimizeIcon.MouseEnter, AddressOf controlIcon_MouseEnter
        AddHandler minimizeIcon.MouseLeave, AddressOf controlIcon_MouseLeave
        AddHandler minimizeIcon.MouseUp, AddressOf controlIcon_MouseUp
        AddHandler minimizeIcon.MouseDown, AddressOf controlIcon_MouseDown

        AddHandler maximizeIcon.MouseEnter, AddressOf controlIcon_MouseEnter
        AddHandler maximizeIcon.MouseLeave, AddressOf controlIcon_MouseLeave
        AddHandler maximizeIcon.MouseUp, AddressOf controlIcon_MouseUp
        AddHandler maximizeIcon.MouseDown, AddressOf controlIcon_MouseDown

        AddHandler closeIcon.MouseEnter, AddressOf controlIcon_MouseEnter
        AddHandler closeIcon.MouseLeave, AddressOf controlIcon_MouseLeave
        AddHandler closeIcon.MouseUp, AddressOf controlIcon_MouseUp
        AddHandler closeIcon.MouseDown, AddressOf controlIcon_MouseDown

        AddHandler TitlePanel.MouseUp, AddressOf child_MouseUp
        AddHandler TitlePanel.DoubleClick, AddressOf caption_DoubleClick
        AddHandler TitlePanel.MouseMove, AddressOf child_MouseMove
        AddHandler TitlePanel.MouseDown, AddressOf child_MouseDown

        AddHandler lblText.MouseUp, AddressOf child_MouseUp
        AddHandler lblText.DoubleClick, AddressOf caption_DoubleClick
        AddHandler lblText.MouseMove, AddressOf child_MouseMove
        AddHandler lblText.MouseDown, AddressOf child_MouseDown

        AddHandler appIco.MouseUp, AddressOf child_MouseUp
        AddHandler appIco.DoubleClick, AddressOf caption_DoubleClick
        AddHandler appIco.MouseMove, AddressOf child_MouseMove
        AddHandler appIco.MouseDown, AddressOf child_MouseDown
    End Sub

    Private Sub dormevanFlatForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the control's height equal to TitlePanel's on every resize, whatever height the
        ' host sets.
        Me.Height = TitlePanel.Height
    End Sub

    ''' <summary>
    ''' Call once the control is on its form, because ParentForm is dereferenced here. It syncs icon
    ''' visibility with the form's boxes but leaves the menu items as they are.
    ''' </summary>
    Public Sub Start()
        appIco.Refresh()
        maximizeIcon.Visible = Me.ParentForm.MaximizeBox
        minimizeIcon.Visible = Me.ParentForm.MinimizeBox
    End Sub

#End Region

#Region " Propiedades "

    Public Property MoveForm() As Boolean
        Get
            Return _MoveForm
        End Get
        Set(ByVal Value As Boolean)
            _MoveForm = Value
        End Set
    End Property
    ''' <summary>
    ''' Decides whether the close icon and the close menu item close the form themselves.
    ''' </summary>
    Public Property CloseWithCloseIcon() As Boolean
        Get
            Return _CloseWithIcon
        End Get
        Set(ByVal Value As Boolean)
            _CloseWithIcon = Value
        End Set
    End Property

    'Tool Tips
    Public Property TextInfoIcon() As String
        Get
            ' This and the other tooltip properties read and write ToolTip1 directly, with no
            ' backing field, so the value lives only in the ToolTip component.
            Return ToolTip1.GetToolTip(informationIcon)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(informationIcon, Value)
        End Set
    End Property
    Public Property TextCloseIcon() As String
        Get
            Return ToolTip1.GetToolTip(closeIcon)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(closeIcon, Value)
        End Set
    End Property
    Public Property TextMaximizeIcon() As String
        Get
            Return ToolTip1.GetToolTip(maximizeIcon)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(maximizeIcon, Value)
        End Set
    End Property
    Public Property TextMinimizeIcon() As String
        Get
            Return ToolTip1.GetToolTip(minimizeIcon)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(minimizeIcon, Value)
        End Set
    End Property

    Public Property InfoButton() As Boolean
        Get
            Return informationIcon.Visible
        End Get
        Set(ByVal Value As Boolean)
            informationIcon.Visible = Value
        End Set
    End Property
    Public Property CloseButton() As Boolean
        Get
            Return closeIcon.Visible
        End Get
        Set(ByVal Value As Boolean)
            closeIcon.Visible = Value
            ' Hides or shows the icon and its system-menu entry together, and MaximizeButton and
            ' MinimizeButton do the same for theirs.
            closeMenuItem.Visible = Value
        End Set
    End Property
    Public Property MaximizeButton() As Boolean
        Get
            Return maximizeIcon.Visible
        End Get
        Set(ByVal Value As Boolean)
            maximizeIcon.Visible = Value
            maximizeMenuItem.Visible = Value
        End Set
    End Property
    Public Property MinimizeButton() As Boolean
        Get
            Return minimizeIcon.Visible
        End Get
        Set(ByVal Value As Boolean)
            minimizeIcon.Visible = Value
            minimizeMenuItem.Visible = Value
        End Set
    End Property

    'Apariencia del Header
    Public Property BorderWidth() As Integer
        Get
            ' Stored only on TitlePanel, and the setter repaints it at once.
            Return Me.TitlePanel.BorderWidth
        End Get
        Set(ByVal Value As Integer)
            Me.TitlePanel.BorderWidth = Value
            Me.TitlePanel.Refresh()
        End Set
    End Property
    Public Property GradientMode() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return TitlePanel.GradientMode
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            Me.TitlePanel.GradientMode = Value
            Me.TitlePanel.Refresh()
        End Set
    End Property
    Public Property Color1() As Color
        Get
            Return _Color1
        End Get
        Set(ByVal Value As Color)
            _Color1 = Value
            ' Color1 and Color2 become BackColor and BackColor2 of TitlePanel, the two ends of the
            ' gradient drawn in GradientMode.
            TitlePanel.BackColor = _Color1
            TitlePanel.Refresh()
        End Set
    End Property
    Public Property Color2() As Color
        Get
            Return _Color2
        End Get
        Set(ByVal Value As Color)
            _Color2 = Value
            TitlePanel.BackColor2 = _Color2
            TitlePanel.Refresh()
        End Set
    End Property
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Color)
            _BorderColor = Value
            TitlePanel.BorderColor = _BorderColor
            TitlePanel.Refresh()
        End Set
    End Property

    'Fuente del Titulo
    Public Property TitleText() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal Value As String)
            lblText.Text = Value
            lblText.Refresh()
        End Set
    End Property
    Public Property TitleColor() As Color
        Get
            Return _TextColor
        End Get
        Set(ByVal Value As Color)
            ' Repaints both the label and the panel behind it.
            _TextColor = Value
            lblText.ForeColor = _TextColor
            lblText.Refresh()
            TitlePanel.Refresh()
        End Set
    End Property
    Public Property TitleFont() As Font
        Get
            Return _TextFont
        End Get
        Set(ByVal Value As Font)
            ' The font object is kept by reference and shared with lblText.
            _TextFont = Value
            lblText.Font = _TextFont
            lblText.Refresh()
            TitlePanel.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Shadows the inherited ForeColor and hides it from the designer and from IntelliSense; with
    ''' no Return the getter yields the default Color, and the setter discards its value.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never), Browsable(False)> _
    Public Overloads Property ForeColor() As Color
        Get
        End Get
        Set(ByVal Value As Color)
        End Set
    End Property
    ''' <summary>
    ''' Read-only shadow of Font that returns the title font.
    ''' </summary>
    <Browsable(False), EditorBrowsable(ComponentModel.EditorBrowsableState.Never)> _
    Public Overloads ReadOnly Property Font() As Font
        Get
            Return _TextFont
        End Get
    End Property
    ''' <summary>
    ''' Shadows BackColor the same way as ForeColor, so header colours go through Color1 and Color2
    ''' instead.
    ''' </summary>
    <Browsable(False), EditorBrowsable(ComponentModel.EditorBrowsableState.Never)> _
    Public Overloads Property BackColor() As Color
        Get
        End Get
        Set(ByVal Value As Color)
        End Set
    End Property

#End Region

End Class
