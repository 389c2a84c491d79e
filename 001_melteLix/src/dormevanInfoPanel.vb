' Turns a designer-built panel into a caption-like strip that shows a text label, an optional icon
' and a gradient background, and lets the user drag or maximize the hosting form through it.
' Public properties copy each setting into a private field and push it straight to one inner
' control (paInfo for colors and gradient, rlblInfo for text, picImage and lblBorde for the icon).
' AssignEvents wires the same mouse and double-click handlers to all four inner controls, so
' pressing anywhere on the panel starts a drag. The isMoving and moveAnchorPoint fields carry the
' drag from MouseDown through MouseMove to MouseUp.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Public Class dormevanInfoPanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Init()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        AssignEvents()

        ' SupportsTransparentBackColor must be enabled before BackColor is set to Transparent,
        ' because the control rejects a transparent back color without that style.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.UpdateStyles()
        Me.BackColor = Color.Transparent

    End Sub

    Private Sub Init()
        _Color1 = Color.LightSlateGray
        _Color2 = SystemColors.Control
        _BorderColor = Color.Transparent
    End Sub

#Region "propiedades del InfoPanel"
#Region "Color y estilo de la info Panel"
    Public Property GradientMode() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return CType(paInfo.GradientMode, Drawing2D.LinearGradientMode)
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            paInfo.GradientMode = CType(Value, LinearGradientMode)
            ' Refresh forces an immediate repaint so the new gradient shows without waiting for
            ' the next paint cycle.
            paInfo.Refresh()
        End Set
    End Property
    Public Property BorderWidth() As Integer
        Get
            Return paInfo.BorderWidth
        End Get
        Set(ByVal Value As Integer)
            paInfo.BorderWidth = Value
            paInfo.Refresh()
        End Set
    End Property


    Private _IconVisible As Boolean = False
    Public Property IconVisible() As Boolean
        Get
            Return _IconVisible
        End Get
        Set(ByVal Value As Boolean)
            ' The icon picture and its border label are always shown or hidden together.
            _IconVisible = Value
            picImage.Visible = Value
            lblBorde.Visible = Value
            lblBorde.Refresh()
        End Set
    End Property
    Private _IconForm As Boolean = False
    Public Property IconForm() As Boolean
        Get
            Return _IconForm
        End Get
        Set(ByVal Value As Boolean)
            ' Only stored here; infoPanel_Load reads it once, so changing it after the panel has
            ' loaded has no visible effect.
            _IconForm = Value
        End Set
    End Property
    Private _Image As System.Drawing.Image
    Public Property Image() As System.Drawing.Image
        Get
            Return _Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _Image = Value
            ' infoPanel_Load may later replace picImage.Image with the form icon, while _Image
            ' keeps the value assigned here.
            picImage.Image = Value
        End Set
    End Property

    Private _Color1 As Color = Color.LightSteelBlue
    Public Property Color1() As Color
        Get
            Return _Color1
        End Get
        Set(ByVal Value As Color)
            _Color1 = Value
            paInfo.BackColor = _Color1
            paInfo.Refresh()
        End Set
    End Property
    Private _Color2 As Color = Color.SlateGray
    Public Property Color2() As Color
        Get
            Return _Color2
        End Get
        Set(ByVal Value As Color)
            _Color2 = Value
            paInfo.BackColor2 = _Color2
            paInfo.Refresh()
        End Set
    End Property
    Private _BorderColor As Color = Color.Transparent
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Color)
            _BorderColor = Value
            paInfo.BorderColor = _BorderColor
            paInfo.Refresh()
        End Set
    End Property

#End Region
#Region "Cosas que no se usan"
    ''' <summary>
    ''' The getter has no Return, so it yields the default Color value, and the setter discards its
    ''' input.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), System.ComponentModel.Browsable(False)> Public Shadows Property ForeColor() As Color
        Get
        End Get
        Set(ByVal Value As Color)
        End Set
    End Property
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), System.ComponentModel.Browsable(False)> Public Shadows ReadOnly Property Font() As Font
        Get
            ' Font reports the same object as InfoFont, so it follows whatever font rlblInfo was
            ' last given through that property.
            Return _TextFont
        End Get
    End Property
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), System.ComponentModel.Browsable(False)> Public Shadows Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
        End Set
    End Property
#End Region
#Region "texto"
    Public Property InfoText() As String
        Get
            Return Me.rlblInfo.Text
        End Get
        Set(ByVal Value As String)
            Me.rlblInfo.Text = Value
        End Set
    End Property
    Private _TextColor As Color = Color.RoyalBlue
    Public Property InfoColor() As Color
        Get
            Return _TextColor
        End Get
        Set(ByVal Value As Color)
            _TextColor = Value
            rlblInfo.ForeColor = _TextColor
            rlblInfo.Refresh()
        End Set
    End Property
    Private _TextFont As New Font("Microsoft Sans Serif", 13.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Public Property InfoFont() As Font
        Get
            Return _TextFont
        End Get
        Set(ByVal Value As Font)
            _TextFont = Value
            rlblInfo.Font = _TextFont
            rlblInfo.Refresh()
        End Set
    End Property

#End Region
#End Region


    Dim isMoving As Boolean = False
    Dim moveAnchorPoint As Point = Point.Empty
    Dim myForm As Form

    ''' <summary>
    ''' Handle replication of MouseDown to Form, so Form can be moved
    ''' </summary>
    Private Sub child_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MouseDownHandler(e)
    End Sub

    ''' <summary>
    ''' Handle replication of MouseUp to Form, so Form can be moved
    ''' </summary>
    Private Sub child_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MouseUpHandler(e)
    End Sub

    ''' <summary>
    ''' Handle replication of MouseMove to Form when moving, so Form can be moved
    ''' </summary>
    Private Sub child_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MouseMoveHandler(e)
    End Sub

    ''' <summary>
    ''' Handle replication of MouseDown to Form: a left press starts moving the Form
    ''' </summary>
    Protected Sub MouseDownHandler(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            isMoving = True
            ' The anchor is in the coordinates of the inner control that raised the event, and it
            ' stays fixed for the whole drag.
            moveAnchorPoint = New Point(e.X, e.Y)
        End If

        ' Calling the base On method raises this panel's own MouseDown, so listeners on the panel
        ' also see presses on its inner controls, with coordinates relative to the inner control.
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' Handle replication of MouseMove to Form when moving, so Form can be moved
    ''' </summary>
    Protected Sub MouseMoveHandler(ByVal e As MouseEventArgs)
        If (isMoving) Then
            'Move the form to the necessary location
            Dim parentFrm As Form = Me.ParentForm
            ' The form moves by the cursor's offset from the anchor: with anchor (10,5) and the
            ' cursor at (14,3), Left grows by 4 and Top shrinks by 2. Because the control moves
            ' with the form, the cursor lands back on the anchor, so each event applies only the
            ' newest movement.
            Dim newLocation As New Point(Me.ParentForm.Left - (moveAnchorPoint.X - e.X), Me.ParentForm.Top - (moveAnchorPoint.Y - e.Y))
            parentFrm.Location = newLocation
        End If

        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Handle replication of MouseUp to Form, so Form can be moved
    ''' </summary>
    Protected Sub MouseUpHandler(ByVal e As MouseEventArgs)
        ' Any button release ends the drag, even though only a left press starts one.
        isMoving = False

        MyBase.OnMouseUp(e)
    End Sub

    ''' <summary>
    ''' Handle replication of DoubleClick to Form, so Form can be maximized/restored
    ''' </summary>
    Private Sub caption_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Needs the panel to sit on a form; each double-click toggles between Maximized and
        ' Normal, and a Minimized form becomes Maximized.
        If (Me.ParentForm.WindowState = Windows.Forms.FormWindowState.Maximized) Then
            Me.ParentForm.WindowState = Windows.Forms.FormWindowState.Normal
        Else
            Me.ParentForm.WindowState = Windows.Forms.FormWindowState.Maximized
        End If
    End Sub

    Private Sub infoPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When IconForm is set, the parent form's icon overrides any Image assigned earlier;
        ' ParentForm must exist and have an Icon by the time Load fires.
        If _IconForm Then
            picImage.Image = Me.ParentForm.Icon.ToBitmap
            picImage.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Each inner control gets the same four handlers, so the panel behaves as one drag and
    ''' double-click surface. Calling this a second time would attach every handler twice.
    ''' </summary>
    Private Sub AssignEvents()
        AddHandler lblBorde.MouseUp, AddressOf child_MouseUp
        AddHandler lblBorde.DoubleClick, AddressOf caption_DoubleClick
        AddHandler lblBorde.MouseMove, AddressOf child_MouseMove
        AddHandler lblBorde.MouseDown, AddressOf child_MouseDown

        AddHandler rlblInfo.MouseUp, AddressOf child_MouseUp
        AddHandler rlblInfo.DoubleClick, AddressOf caption_DoubleClick
        AddHandler rlblInfo.MouseMove, AddressOf child_MouseMove
        AddHandler rlblInfo.MouseDown, AddressOf child_MouseDown

        AddHandler picImage.MouseUp, AddressOf child_MouseUp
        AddHandler picImage.DoubleClick, AddressOf caption_DoubleClick
        AddHandler picImage.MouseMove, AddressOf child_MouseMove
        AddHandler picImage.MouseDown, AddressOf child_MouseDown

        AddHandler paInfo.MouseUp, AddressOf child_MouseUp
        AddHandler paInfo.DoubleClick, AddressOf caption_DoubleClick
        AddHandler paInfo.MouseMove, AddressOf child_MouseMove
        AddHandler paInfo.MouseDown, AddressOf child_MouseDown
    End Sub
End Class
