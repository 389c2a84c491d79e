' A progress-meter control that paints its own bar in one of several styles, with an optional 3D
' border and up to three text overlays, and can lay itself over a status-bar panel. Each property
' setter stores its value in a private field and calls Invalidate, so all drawing happens in the
' Paint handler. That handler turns Value into a fraction of the Minimum–Maximum span, draws into
' an off-screen bitmap and copies it to the screen. The range setters keep Minimum ≤ Value ≤
' Maximum, so the order of assignments matters. Setting StatusBarPanel computes the control's
' bounds and hooks the status bar's Resize event so the bounds are recomputed later.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' --------------------------------------------------------------------------------
''' <summary>
'''   Summary for dormevanProgressBar2 Class, a user control for providing  verious progress meter styles
''' </summary>
''' --------------------------------------------------------------------------------
Public Class dormevanProgressBar2

    ''' <summary>
    ''' Field initializers run right after MyBase.New(), so every default below is already in place
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Enums"

    ''' <summary>
    ''' Each member selects a branch of the Select Case in the Paint handler; WindowsStandard has an
    ''' empty branch there, so that style draws no bar at all.
    ''' </summary>
    Public Enum BarTypeConstants
        WindowsStandard
        RoundedSolid
        Solid
        Segmented
        Segmented3D
        Gradient
        Bar
        Bar3D
        Wave
        LED
        MovablePoint
        BlinkingMovablePoint
        MovablePoint3D
    End Enum

    ''' <summary>
    ''' The Paint handler maps these to StringAlignment Near, Center and Far when it places the
    ''' percentage, value and prompt text.
    ''' </summary>
    Public Enum PositionConstants
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' The Paint handler maps these to Border3DStyle: Flat to Flat, Sunken to SunkenOuter, Raised
    ''' to RaisedOuter, DeepSunken to Sunken, DeepRaised to Raised, and Bump and Etched to the same
    ''' names; None draws nothing.
    ''' </summary>
    Public Enum BorderTypeConstants
        None
        Flat
        Sunken
        Raised
        DeepSunken
        DeepRaised
        Bump
        Etched
    End Enum

#End Region

#Region " Member Variables "

    ''' <summary>
    ''' The three range fields start at 0, 100 and 0, so the defaults already satisfy Minimum ≤
    ''' Value ≤ Maximum, which the setters then keep.
    ''' </summary>
    Private _Minimum As Integer = 0
    Private _Maximum As Integer = 100
    Private _Value As Integer = 0
    Private _ShowValue As Boolean = False
    ''' <summary>
    ''' Starts as Nothing, so no prompt is drawn and the designer writes nothing until a text is
    ''' assigned.
    ''' </summary>
    Private _PromptText As String
    Private _ShowText As Boolean = True
    Private _ShowPercentage As Boolean = False
    Private _BarType As BarTypeConstants = BarTypeConstants.Solid
    Private _TextPosition As PositionConstants = PositionConstants.Center
    ''' <summary>
    ''' The "{0}" in both display formats is swapped with String.Replace rather than String.Format,
    ''' so other braces or format items are left as literal text.
    ''' </summary>
    Private _ValueDisplay As String = "Value: {0}"
    Private _PercentageDisplay As String = "{0}%"
    Private _PercentagePosition As PositionConstants = PositionConstants.Right
    Private _ValuePosition As PositionConstants = PositionConstants.Left
    Private _BlinkText As Boolean = False
    ''' <summary>
    ''' Taken from the base control's ForeColor when the field is initialized, not tracked
    ''' afterwards.
    ''' </summary>
    Private _PromptTextColor As Color = MyBase.ForeColor
    Private _BarColor As Color = SystemColors.Highlight
    ''' <summary>
    ''' Filled fraction from 0 to 1, written by the Paint handler on each redraw and forced to 1 by
    ''' the Value setter when Value reaches Maximum.
    ''' </summary>
    Private _ActualPercentage As Double = 0
    ''' <summary>
    ''' Pixel width of the marker block for the Bar and Bar3D styles; the Paint handler's local
    ''' BarWidth is a different value, the pixel width of the filled part.
    ''' </summary>
    Private _BarWidth As Integer = 5
    Private _BorderType As BorderTypeConstants = BorderTypeConstants.None

    ''' <summary>
    ''' Target panel; when set, RepositionProgressBar reads its width and its position among its
    ''' siblings.
    ''' </summary>
    Private _StatusBarPanel As StatusBarPanel
    ''' <summary>
    ''' Declared WithEvents, so assigning it in RepositionProgressBar attaches the _StatusBar_Resize
    ''' handler to that status bar.
    ''' </summary>
    Private WithEvents _StatusBar As StatusBar
    ''' <summary>
    ''' Gates drawing of the prompt text together with ShowText; it starts True and the Value setter
    ''' sets it True again when Value reaches Maximum.
    ''' </summary>
    Private _TextIsVisible As Boolean = True
#End Region

#Region " Properties "
    ''' <summary>
    ''' Determines if StatusBarPanel Changed
    ''' </summary>
    Private Function ShouldSerializeStatusBarPanel() As Boolean
        ' The Windows Forms designer finds private ShouldSerialize<Property> functions by name and
        ' writes the property into generated code only when they return True; here that means
        ' whenever a panel is assigned.
        If _StatusBarPanel Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Target StatusbarPanel
    ''' </summary>
    <Description("Target StatusbarPanel for the ProgressBar"), _
     Category("Design")>  _
    Public Property StatusBarPanel() As StatusBarPanel
        Get
            Return _StatusBarPanel
        End Get
        Set(ByVal Value As StatusBarPanel)
            ' Repositions at once; assigning Nothing makes RepositionProgressBar return early, so
            ' the control stays where it was.
            _StatusBarPanel = Value
            RepositionProgressBar()
        End Set
    End Property

    ''' <summary>
    ''' Determines if BorderType Changed
    ''' </summary>
    Private Function ShouldSerializeBorderType() As Boolean
        ' Only a non-None border is written by the designer, matching the field's initial value.
        Return _BorderType <> BorderTypeConstants.None
    End Function

    ''' <summary>
    ''' Determines the border type for the ProgressBar
    ''' </summary>
    <Description("Determines the border type for the ProgressBar"), _
     Category("Design")> _
    Public Property BorderType() As BorderTypeConstants
        Get
            Return _BorderType
        End Get
        Set(ByVal Value As BorderTypeConstants)
            _BorderType = Value
            ' Invalidate only queues a repaint; the new border appears on the next Paint.
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if BarWidth Changed
    ''' </summary>
    Private Function ShouldSerializeBarWidth() As Boolean
        Return _BarWidth <> 5
    End Function

    ''' <summary>
    ''' Determines the width of the bar when BarType is BarFlat or Bar3D
    ''' </summary>
    <Category("Design"), Description("Determines the width of the bar when BarType is BarFlat or Bar3D")> _
    Public Property BarWidth() As Integer
        Get
            Return _BarWidth
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 1 to 100 inclusive and throws a plain Exception otherwise, leaving the old
            ' width in place; only the Bar and Bar3D styles read this value.
            If Value < 1 Or Value > 100 Then Throw New Exception("Bar width must be between 1 and 100")
            _BarWidth = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Returns the current percentage the Bar is filled
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property ActualPercentage() As Double
        Get
            ' Reports the fraction from the last paint as a percent, e.g. Minimum 0, Maximum 200,
            ' Value 50 painted gives 0.25 and returns 25; after a Value change it lags until the
            ' next Paint, except when Value equals Maximum, where the setter already stored 1.
            Return _ActualPercentage * 100
        End Get
    End Property

    ''' <summary>
    ''' Determines if BarColor Changed
    ''' </summary>
    Private Function ShouldSerializeBarColor() As Boolean
        ' Compared against SystemColors.Highlight, the field's initial colour, so only a changed
        ' bar colour is serialized.
        Return Not _BarColor.Equals(SystemColors.Highlight)
    End Function

    ''' <summary>
    ''' Determines the color of the bar when BarType is not WindowsStandard
    ''' </summary>
    <Description("Determines the color of the bar when BarType is not WindowsStandard"), _
     Category("Design")> _
    Public Property BarColor() As Color
        Get
            Return _BarColor
        End Get
        Set(ByVal Value As Color)
            _BarColor = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if PromptTextColor Changed
    ''' </summary>
    Private Function ShouldSerializePromptTextColor() As Boolean
        ' The serialization check compares with SystemColors.ControlText, not with the ForeColor
        ' the field was initialized from.
        Return Not _PromptTextColor.Equals(SystemColors.ControlText)
    End Function

    ''' <summary>
    ''' Color of the prompt text
    ''' </summary>
    <Description("Color of the prompt text"), _
     Category("Design")> _
    Public Property PromptTextColor() As Color
        Get
            Return _PromptTextColor
        End Get
        Set(ByVal Value As Color)
            _PromptTextColor = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if ValuePosition Changed
    ''' </summary>
    Private Function ShouldSerializeValuePosition() As Boolean
        Return _ValuePosition <> PositionConstants.Left
    End Function

    ''' <summary>
    ''' Determines the position of the value in the ProgressBar
    ''' </summary>
    <Description("Determines the position of the value in the ProgressBar"), _
     Category("Design")> _
    Public Property ValuePosition() As PositionConstants
        Get
            Return _ValuePosition
        End Get
        Set(ByVal Value As PositionConstants)
            _ValuePosition = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if PercentagePosition Changed
    ''' </summary>
    Private Function ShouldSerializePercentagePosition() As Boolean
        Return _PercentagePosition <> PositionConstants.Right
    End Function

    ''' <summary>
    ''' Determines the position of the percentage complete in the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Determines the position of the percentage complete in the ProgressBar")> _
    Public Property PercentagePosition() As PositionConstants
        Get
            Return _PercentagePosition
        End Get
        Set(ByVal Value As PositionConstants)
            _PercentagePosition = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if PercentageDisplay Changed
    ''' </summary>
    Private Function ShouldSerializePercentageDisplay() As Boolean
        ' String.Equals is an ordinal comparison, so Option Compare Text does not affect this
        ' check; any difference in case counts as changed.
        Return Not _PercentageDisplay.Equals("{0}%")
    End Function

    ''' <summary>
    ''' Determines the display format for the percentage complete
    ''' </summary>
    <Description("Determines the display format for the percentage complete"), _
     Category("Design")> _
    Public Property PercentageDisplay() As String
        Get
            Return _PercentageDisplay
        End Get
        Set(ByVal Value As String)
            _PercentageDisplay = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if ValueDisplay Changed
    ''' </summary>
    Private Function ShouldSerializeValueDisplay() As Boolean
        Return Not _ValueDisplay.Equals("Value: {0}")
    End Function

    ''' <summary>
    ''' Determines the display format of the value property
    ''' </summary>
    <Category("Design"), Description("Determines the display format of the value property")> _
    Public Property ValueDisplay() As String
        Get
            Return _ValueDisplay
        End Get
        Set(ByVal Value As String)
            _ValueDisplay = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if TextPosition Changed
    ''' </summary>
    Private Function ShouldSerializeTextPosition() As Boolean
        Return _TextPosition <> PositionConstants.Center
    End Function

    ''' <summary>
    ''' Determines the position of the text in the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Determines the position of the text in the ProgressBar")> _
    Public Property TextPosition() As PositionConstants
        Get
            Return _TextPosition
        End Get
        Set(ByVal Value As PositionConstants)
            _TextPosition = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if BarType Changed
    ''' </summary>
    Private Function ShouldSerializeBarType() As Boolean
        Return _BarType <> BarTypeConstants.Solid
    End Function

    ''' <summary>
    ''' Determines the type of bar to be displayed on the ProgressBar
    ''' </summary>
    <Description("Determines the type of bar to be displayed on the ProgressBar"), _
     Category("Design")> _
    Public Property BarType() As BarTypeConstants
        Get
            Return _BarType
        End Get
        Set(ByVal Value As BarTypeConstants)
            _BarType = Value
            Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Determines if ShowPercentage Changed
    ''' </summary>
    Private Function ShouldSerializeShowPercentage() As Boolean
        ' Only True is serialized because the field starts False.
        Return _ShowPercentage
    End Function

    ''' <summary>
    ''' Determines if percentage complete is shown on the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Determines if percentage complete is shown on the ProgressBar")> _
    Public Property ShowPercentage() As Boolean
        Get
            Return _ShowPercentage
        End Get
        Set(ByVal Value As Boolean)
            _ShowPercentage = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if Minimum Changed
    ''' </summary>
    Private Function ShouldSerializeMinimum() As Boolean
        Return _Minimum <> 0
    End Function

    ''' <summary>
    ''' Minimum value for the ProgressBar
    ''' </summary>
    <Description("Minimum value for the ProgressBar"), _
     Category("Design")> _
    Public Property Minimum() As Integer
        Get
            Return _Minimum
        End Get
        Set(ByVal Value As Integer)
            ' Both checks run against the current fields, so a range must be moved in a safe
            ' order: to go from 0–100 with Value 0 to 200–300, set Maximum 300, then Value 200,
            ' then Minimum 200; setting Minimum 200 first throws because 200 > Value 0.
            If Value > _Maximum Then Throw New Exception("ProgressBar Minimum cannot be greater than the Maximum : Value is " & CType(Value, String))
            If Value > _Value Then Throw New Exception("ProgressBar Minimum cannot be greater than the Value : Value is " & CType(Value, String))
            _Minimum = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if Maximum Changed
    ''' </summary>
    Private Function ShouldSerializeMaximum() As Boolean
        Return _Maximum <> 100
    End Function

    ''' <summary>
    ''' Maximum value for the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Maximum value for the ProgressBar")> _
    Public Property Maximum() As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal Value As Integer)
            ' The mirror of the Minimum rule: to shrink 0–100 with Value 50 to 0–10, set Value to
            ' 10 before setting Maximum to 10, or this line throws.
            If Value < _Minimum Then Throw New Exception("ProgressBar Maximum cannot be less than the Minimum : Value is " & CType(Value, String))
            If Value < _Value Then Throw New Exception("ProgressBar Maximum cannot be less than the Value : Value is " & CType(Value, String))
            _Maximum = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if Value Changed
    ''' </summary>
    Private Function ShouldSerializeValue() As Boolean
        Return _Value <> 0
    End Function

    ''' <summary>
    ''' Value for the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Value for the ProgressBar")> _
    Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal Value As Integer)
            ' Both bounds are inclusive, so Value may equal Minimum or Maximum; on failure the
            ' message lists the allowed range and the rejected value, and nothing is changed.
            If Value < _Minimum Or value > _Maximum Then Throw New Exception("ProgressBar value must be between " & CType(_Minimum, String) & " and " & CType(_Maximum, String) & " : Value is " & CType(Value, String))
            _Value = Value
            ' Reaching Maximum forces the stored fraction to 1 and re-enables the prompt text
            ' before the repaint.
            If _Value = _Maximum Then
                _TextIsVisible = True
                _ActualPercentage = 1
            End If
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if ShowValue Changed
    ''' </summary>
    Private Function ShouldSerializeShowValue() As Boolean
        Return _ShowValue
    End Function

    ''' <summary>
    ''' Determines if the value is shown on the ProgressBar
    ''' </summary>
    <Category("Design"), Description("Determines if the value is shown on the ProgressBar")> _
    Public Property ShowValue() As Boolean
        Get
            Return _ShowValue
        End Get
        Set(ByVal Value As Boolean)
            _ShowValue = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if PromptText Changed
    ''' </summary>
    Private Function ShouldSerializePromptText() As Boolean
        ' Serialized whenever a prompt has been assigned, including an empty string, since only
        ' Nothing counts as unset.
        If _PromptText Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Text for the ProgressBar
    ''' </summary>
    <Browsable(True), Description("Text for the ProgressBar"), _
     Category("Design")> _
    Public Property PromptText() As String
        Get
            Return _PromptText
        End Get
        Set(ByVal Value As String)
            _PromptText = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Determines if ShowText Changed
    ''' </summary>
    Private Function ShouldSerializeShowText() As Boolean
        ' Serialized only when turned off, because the field starts True.
        Return Not _ShowText
    End Function

    ''' <summary>
    ''' Determines if the text is shown on the ProgressBar
    ''' </summary>
    <Description("Determines if the text is shown on the ProgressBar"), _
     Category("Design")> _
    Public Property ShowText() As Boolean
        Get
            Return _ShowText
        End Get
        Set(ByVal Value As Boolean)
            _ShowText = Value
            Invalidate()
        End Set
    End Property

#Region " Hidden Properties "

    ''' <summary>
    ''' These overrides hide the members from the property grid; each getter returns a fixed value
    ''' and each setter discards what it is given, so assignments have no effect.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property BackgroundImage() As Image
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Image)
        End Set
    End Property

    <Browsable(False)> _
    Public Overrides Property AutoScroll() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    Public Shadows Property AutoScrollMargin() As Size
        Get
            ' For the Size structure Nothing means the default value, an empty size with zero
            ' width and height.
            Return Nothing
        End Get
        Set(ByVal Value As Size)
        End Set
    End Property

    <Browsable(False)> _
    Public Shadows Property AutoScrollMinSize() As Size
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Size)
        End Set
    End Property

    <Browsable(False)> _
    Public Overrides Property ContextMenu() As System.Windows.Forms.ContextMenu
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Windows.Forms.ContextMenu)
        End Set
    End Property

#End Region

#End Region

#Region " Private Methods "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Positions the ProgressBar over the target StatusBarPanel
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub RepositionProgressBar()

        ' With no target panel there is nothing to align to, so the current bounds are kept.
        If _StatusBarPanel Is Nothing Then Return

        Dim PanelsLeft As Integer

        ' The panel must already belong to a StatusBar, since its Parent is dereferenced just
        ' below; this assignment also moves the Resize subscription to that bar.
        _StatusBar = _StatusBarPanel.Parent

        ' Sums the widths of the panels that come before the target in the Panels collection,
        ' giving the target's left offset within the bar; e.g. panels of 100 and 150 before it
        ' give 250.
        For Each sbp As StatusBarPanel In _StatusBar.Panels
            If sbp Is _StatusBarPanel Then Exit For
            PanelsLeft += sbp.Width
        Next

        ' Insets the control inside the panel: for a bar at Top 400 and 22 high over a 120-wide
        ' panel, the control gets Top 403, Height 16 and Width 116.
        Left = PanelsLeft
        Top = CType(_StatusBar.Top + 3, Integer)
        Width = _StatusBarPanel.Width - 4
        Height = CType(_StatusBar.Height - 6, Integer)

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Paint event that handles all the drawing logic
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub OzProgressBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Any exception while drawing is caught and ignored, so that paint shows nothing new
        ' rather than raising an error.
        Try
            ' Drawing goes into a bitmap the size of the control and is copied to the screen in
            ' one step at the end.
            Dim b As New Bitmap(Width, Height)

            Dim g As Graphics = graphics.FromImage(b)
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias

            Dim w As Integer = CType(g.MeasureString("Xy", Font).Width, Integer)

            ' LineAlignment is set once and vertically centres all three texts; Alignment is reset
            ' before each DrawString below.
            Dim sf As StringFormat = StringFormat.GenericDefault
            sf.LineAlignment = StringAlignment.Center

            ' Covers the whole bitmap and is used only for the border, which is drawn after the
            ' bar so it sits on top.
            Dim BorderBox As New Rectangle(0, 0, b.Width, b.Height)

            ' The scale is the span between the bounds. For example, Minimum -50, Maximum 50
            ' and Value 0 give t = 100 and a fraction of (0 + 50) / 100 = 0.5. If Minimum and
            ' Maximum are equal, the fraction is 0/0 (NaN), the Integer conversion below throws,
            ' and the catch leaves this paint undrawn.
            Dim t As Integer = _Maximum - _Minimum

            _ActualPercentage = CType(_Value - _Minimum, Double) / CType(t, Double)

            ' Pixel width of the filled part, rounded by CType: a 200-pixel-wide control at
            ' fraction 0.25 gives 50.
            Dim BarWidth As Integer = CType(b.Width * _ActualPercentage, Integer)
            Dim BarBox As New Rectangle(1, 1, BarWidth, b.Height - 2)

            ' Both tests must pass to draw a filled style; a fraction that rounds to 0 pixels,
            ' such as 0.004 on a 100-pixel control, draws nothing, and the empty-state drawing in
            ' the Else branch runs only when the fraction is 0 or less.
            If _ActualPercentage > 0 Then
                If BarWidth > 0 Then
                    Select Case _BarType
                        ' Empty branch, so this style paints only background, border and text.
                        Case BarTypeConstants.WindowsStandard
                        Case BarTypeConstants.Solid
                            g.FillRectangle(New SolidBrush(_BarColor), BarBox)
                        Case BarTypeConstants.Segmented
                            ' Square slots the height of the control, each filled to 70% of its
                            ' width to leave a gap; BarWidth 100 and Height 20 give Number 4, so
                            ' five 14-pixel blocks at x 0, 20, 40, 60 and 80, while BarWidth 5
                            ' gives Number −1 and no block.
                            Dim SegmentWidth As Integer = b.Height
                            Dim Number As Integer = CType(BarWidth / SegmentWidth - 1, Integer)
                            For x As Integer = 0 To Number
                                BarBox = New Rectangle(x * SegmentWidth, 2, CType(SegmentWidth * 0.7, Integer), b.Height - 2)
                                g.FillRectangle(New SolidBrush(_BarColor), BarBox)
                            Next
                        Case BarTypeConstants.Gradient
                            ' Shades horizontally from the background colour at the left to
                            ' BarColor at the fill edge, so the colour stretches as Value grows.
                            g.FillRectangle(New LinearGradientBrush(BarBox, BackColor, _BarColor, Drawing2D.LinearGradientMode.Horizontal), BarBox)
                        Case BarTypeConstants.Bar
                            ' Draws only a block _BarWidth pixels wide ending at the fill edge:
                            ' with a 50-pixel fill and the default width of 5 it covers x 45 to
                            ' 50.
                            BarBox = New Rectangle(BarWidth - _BarWidth, 2, _BarWidth, b.Height - 2)
                            g.FillRectangle(New SolidBrush(_BarColor), BarBox)
                        Case BarTypeConstants.Bar3D
                            BarBox = New Rectangle(BarWidth - _BarWidth, 2, _BarWidth, b.Height - 2)
                            g.FillRectangle(New SolidBrush(_BarColor), BarBox)
                            ' Same block as the Bar style with a raised 3D edge drawn around it.
                            ControlPaint.DrawBorder3D(g, BarBox, Border3DStyle.RaisedOuter)
                        Case BarTypeConstants.Wave
                            ' At full a flat line spans the control; otherwise the mid-height line
                            ' is broken by a small zig-zag centred on the fill edge, down to 3
                            ' pixels above the bottom and up to 3 pixels from the top, so the kink
                            ' moves with Value.
                            If _ActualPercentage = 1 Then
                                g.DrawLine(New Pen(_BarColor), New PointF(2, CType(b.Height / 2, Single)), New PointF(CType(b.Width, Single), CType(b.Height / 2, Single)))
                            Else
                                g.DrawLine(New Pen(_BarColor), New PointF(2, CType(b.Height / 2, Single)), New PointF(BarWidth - 5, CType(b.Height / 2, Single)))
                                g.DrawLine(New Pen(_BarColor), New PointF(BarWidth - 5, CType(b.Height / 2, Single)), New PointF(BarWidth - 2, b.Height - 3))
                                g.DrawLine(New Pen(_BarColor), New PointF(BarWidth - 2, b.Height - 3), New PointF(BarWidth + 2, 3))
                                g.DrawLine(New Pen(_BarColor), New PointF(BarWidth + 2, 3), New PointF(BarWidth + 5, CType(b.Height / 2, Single)))
                                g.DrawLine(New Pen(_BarColor), New PointF(BarWidth + 5, CType(b.Height / 2, Single)), New PointF(CType(b.Width, Single), CType(b.Height / 2, Single)))
                            End If
                        Case BarTypeConstants.BlinkingMovablePoint
                            g.DrawLine(New Pen(_BarColor), New PointF(2, CType(b.Height / 2, Single)), New PointF(CType(b.Width, Single), CType(b.Height / 2, Single)))
                            Dim EllipseHeight As Integer = b.Height - 15
                            Dim EllipseTop As Integer = 7
                            Dim Circle As New GraphicsPath()
                            ' A Static local keeps its value between paints of this control; it
                            ' flips whenever a paint runs with Value a multiple of 25, including
                            ' repeated repaints at the same value.
                            Static blink As Boolean
                            If _Value Mod 25 = 0 Then blink = Not blink
                            If blink Then
                                ' The circle is centred on the fill edge at x = BarWidth with a
                                ' diameter of Height − 15, e.g. 10 pixels on a 25-pixel control;
                                ' the other state is 4 pixels smaller with the same centre, which
                                ' produces the blink.
                                BarBox = New Rectangle(CType(BarWidth - EllipseHeight / 2, Integer), EllipseTop, EllipseHeight, EllipseHeight)
                            Else
                                BarBox = New Rectangle(CType(BarWidth - EllipseHeight / 2 + 2, Integer), EllipseTop + 2, EllipseHeight - 4, EllipseHeight - 4)
                            End If
                            Circle.AddEllipse(BarBox)
                            Dim pthGrBrush As New PathGradientBrush(Circle)
                            ' Puts the white highlight one third of the way in from the box's
                            ' top-left corner, shading out to BarColor at the circle's edge, and
                            ' an outline is drawn over it.
                            pthGrBrush.CenterPoint = New PointF(CType((BarBox.Right - BarBox.Left) / 3 + BarBox.Left, Single), CType((BarBox.Bottom - BarBox.Top) / 3 + BarBox.Top, Single))
                            pthGrBrush.CenterColor = Color.White
                            Dim colors() As Color = {_BarColor}
                            pthGrBrush.SurroundColors = colors
                            g.FillRectangle(pthGrBrush, BarBox)
                            g.DrawEllipse(New Pen(_BarColor), BarBox)
                        Case BarTypeConstants.MovablePoint
                            g.DrawLine(New Pen(_BarColor), New PointF(2, CType(b.Height / 2, Single)), New PointF(CType(b.Width, Single), CType(b.Height / 2, Single)))
                            Dim EllipseHeight As Integer = b.Height - 15
                            Dim EllipseTop As Integer = 7
                            Dim Circle As New GraphicsPath()
                            ' The same shaded circle as the blinking style, always at full size
                            ' and centred on the fill edge.
                            BarBox = New Rectangle(CType(BarWidth - EllipseHeight / 2, Integer), EllipseTop, EllipseHeight, EllipseHeight)
                            Circle.AddEllipse(BarBox)
                            Dim pthGrBrush As New PathGradientBrush(Circle)
                            pthGrBrush.CenterPoint = New PointF(CType((BarBox.Right - BarBox.Left) / 3 + BarBox.Left, Single), CType((BarBox.Bottom - BarBox.Top) / 3 + BarBox.Top, Single))
                            pthGrBrush.CenterColor = Color.White
                            Dim colors() As Color = {_BarColor}
                            pthGrBrush.SurroundColors = colors
                            g.FillRectangle(pthGrBrush, BarBox)
                            g.DrawEllipse(New Pen(_BarColor), BarBox)
                        Case BarTypeConstants.MovablePoint3D
                            ' Draws an etched line across the middle and a 2-pixel etched vertical
                            ' marker at the fill edge instead of a filled area.
                            Dim HLine As New Rectangle(1, CType(b.Height / 2, Integer), b.Width, 2)
                            Dim VLine As New Rectangle(BarWidth, 1, 2, b.Height - 2)
                            ControlPaint.DrawBorder3D(g, HLine, Border3DStyle.Etched, Border3DSide.Top)
                            ControlPaint.DrawBorder3D(g, VLine, Border3DStyle.Etched, Border3DSide.Left)
                        Case BarTypeConstants.RoundedSolid
                            Dim factor As Double = 0.7
                            Dim BaseColor As Color = _BarColor
                            ' Each colour channel is multiplied by 0.7, e.g. BarColor (200, 100,
                            ' 50) gives (140, 70, 35); alpha is not passed, so the result is
                            ' opaque.
                            Dim LightBaseColor As Color = Color.FromArgb(CType(_BarColor.R * factor, Integer), CType(_BarColor.G * factor, Integer), CType(_BarColor.B * factor, Integer))
                            Dim topRec As New Rectangle(1, 1, BarWidth, CType(b.Height / 2, Integer))
                            Dim bottomRec As New Rectangle(1, CType(b.Height / 2, Integer), BarWidth, b.Height - 2)
                            ' The top half shades from BarColor to the scaled colour and the
                            ' bottom half back again, so the bar is darkest along its middle line.
                            g.FillRectangle(New LinearGradientBrush(topRec, BaseColor, LightBaseColor, Drawing2D.LinearGradientMode.Vertical), topRec)
                            g.FillRectangle(New LinearGradientBrush(bottomRec, LightBaseColor, BaseColor, Drawing2D.LinearGradientMode.Vertical), bottomRec)
                        Case BarTypeConstants.LED
                            ' Slots are Height − 5 pixels apart with round images 4 pixels
                            ' smaller; both images are rendered once per paint and then drawn in
                            ' every slot.
                            Dim SegmentWidth As Integer = b.Height - 5
                            Dim LightLED As New Bitmap(SegmentWidth - 4, SegmentWidth - 4)
                            Dim DarkLED As New Bitmap(SegmentWidth - 4, SegmentWidth - 4)
                            Dim ig As Graphics = graphics.FromImage(LightLED)
                            Dim ig2 As Graphics = graphics.FromImage(DarkLED)

                            Dim Circle As New GraphicsPath()
                            Dim rec As New Rectangle(0, 0, LightLED.Width, DarkLED.Height)
                            Circle.AddEllipse(rec)
                            Dim pthGrBrush As New PathGradientBrush(Circle)
                            pthGrBrush.CenterPoint = New PointF(CType((rec.Right - rec.Left) / 3 + rec.Left, Single), CType((rec.Bottom - rec.Top) / 3 + rec.Top, Single))
                            pthGrBrush.CenterColor = Color.White
                            Dim colors() As Color = {SystemColors.GrayText}
                            pthGrBrush.SurroundColors = colors
                            ' LightLED gets a GrayText-shaded circle for the unlit slots, while
                            ' DarkLED below gets a BarColor-shaded one for the lit slots.
                            ig.FillRectangle(pthGrBrush, rec)

                            Dim Circle2 As New GraphicsPath()
                            Dim rec2 As New Rectangle(0, 0, DarkLED.Width, DarkLED.Height)
                            Circle2.AddEllipse(rec2)
                            Dim pthGrBrush2 As New PathGradientBrush(Circle2)
                            pthGrBrush2.CenterPoint = New PointF(CType((rec2.Right - rec2.Left) / 3 + rec2.Left, Single), CType((rec2.Bottom - rec2.Top) / 3 + rec2.Top, Single))
                            pthGrBrush2.CenterColor = Color.White
                            Dim colors2() As Color = {_BarColor}
                            pthGrBrush2.SurroundColors = colors2
                            ig2.FillRectangle(pthGrBrush2, rec2)

                            Dim Top As Integer = 2
                            ' Slot counts come from the fill width and the full width: on a
                            ' 200-pixel, 25-pixel-high control SegmentWidth is 20, so Number2 is
                            ' 9, giving ten unlit slots, and a 100-pixel fill gives Number1 4, so
                            ' five lit slots.
                            Dim Number1 As Integer = CType(BarWidth / SegmentWidth - 1, Integer)
                            Dim Number2 As Integer = CType(b.Width / SegmentWidth - 1, Integer)
                            For x As Integer = 0 To Number2
                                BarBox = New Rectangle(x * SegmentWidth + 2, Top + 2, SegmentWidth - 4, SegmentWidth - 4)
                                g.DrawImage(LightLED, BarBox)
                            Next
                            ' Lit images are drawn after the full row of unlit ones, so they cover
                            ' the first Number1 + 1 slots.
                            For x As Integer = 0 To Number1
                                BarBox = New Rectangle(x * SegmentWidth + 2, Top + 2, SegmentWidth - 4, SegmentWidth - 4)
                                g.DrawImage(DarkLED, BarBox)
                            Next
                        Case BarTypeConstants.Segmented3D
                            ' Like LED but with square tiles: a rectangle path shaded from a white
                            ' highlight to BarColor with a BarColor outline, spaced Height − 3
                            ' pixels apart.
                            Dim SegmentWidth As Integer = b.Height - 3
                            Dim LED As New Bitmap(SegmentWidth - 4, SegmentWidth - 4)
                            Dim ig As Graphics = graphics.FromImage(LED)

                            Dim Cylinder As New GraphicsPath()
                            Dim rec As New Rectangle(0, 0, LED.Width, LED.Height)
                            Cylinder.AddRectangle(rec)
                            Dim pthGrBrush As New PathGradientBrush(Cylinder)
                            pthGrBrush.CenterPoint = New PointF(CType((rec.Right - rec.Left) / 3 + rec.Left, Single), CType((rec.Bottom - rec.Top) / 3 + rec.Top, Single))
                            pthGrBrush.CenterColor = Color.White
                            Dim colors() As Color = {_BarColor}
                            pthGrBrush.SurroundColors = colors
                            ig.FillRectangle(pthGrBrush, rec)
                            ig.DrawRectangle(New Pen(_BarColor), rec)

                            Dim Top As Integer = 1
                            ' Uses the same count rule as Segmented, so a fill narrower than about
                            ' half a slot draws no tile.
                            Dim Number As Integer = CType(BarWidth / SegmentWidth - 1, Integer)
                            For x As Integer = 0 To Number
                                BarBox = New Rectangle(x * SegmentWidth + 2, Top + 2, SegmentWidth - 4, SegmentWidth - 4)
                                g.DrawImage(LED, BarBox)
                            Next
                    End Select
                End If
            Else
                ' Empty state: only LED, MovablePoint, Wave and MovablePoint3D draw a track; every
                ' other style leaves the background bare.
                Select Case _BarType
                    Case BarTypeConstants.WindowsStandard
                    Case BarTypeConstants.LED
                        Dim SegmentWidth As Integer = b.Height - 5
                        Dim Top As Integer = 2
                        ' Here each slot is shaded directly with its own gradient brush, and the
                        ' loop runs from 0 to Width / SegmentWidth without subtracting 1.
                        Dim Number As Integer = CType(BarWidth / SegmentWidth, Integer)
                        Dim Number2 As Integer = CType(b.Width / SegmentWidth, Integer)
                        For x As Integer = 0 To Number2
                            Dim Circle As New GraphicsPath()
                            BarBox = New Rectangle(x * SegmentWidth + 2, Top + 2, SegmentWidth - 4, SegmentWidth - 4)
                            Circle.AddEllipse(BarBox)
                            Dim pthGrBrush As New PathGradientBrush(Circle)
                            pthGrBrush.CenterPoint = New PointF(CType((BarBox.Right - BarBox.Left) / 3 + BarBox.Left, Single), CType((BarBox.Bottom - BarBox.Top) / 3 + BarBox.Top, Single))
                            pthGrBrush.CenterColor = Color.White
                            Dim colors() As Color = {SystemColors.GrayText}
                            pthGrBrush.SurroundColors = colors
                            g.FillRectangle(pthGrBrush, BarBox)
                        Next
                    Case BarTypeConstants.MovablePoint, BarTypeConstants.Wave
                        ' With nothing filled, both the point style and the wave style show only
                        ' the flat mid-height line.
                        g.DrawLine(New Pen(_BarColor), New PointF(2, CType(b.Height / 2, Single)), New PointF(CType(b.Width, Single), CType(b.Height / 2, Single)))
                    Case BarTypeConstants.MovablePoint3D
                        Dim HLine As New Rectangle(1, CType(b.Height / 2, Integer), b.Width, 2)
                        ControlPaint.DrawBorder3D(g, HLine, Border3DStyle.Etched, Border3DSide.Top)
                End Select
            End If

            ' Drawn over the bar so the edge is never hidden by a fill that reaches the control's
            ' border.
            Select Case _BorderType
                Case BorderTypeConstants.None
                Case BorderTypeConstants.Flat
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.Flat)
                Case BorderTypeConstants.Sunken
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.SunkenOuter)
                Case BorderTypeConstants.Raised
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.RaisedOuter)
                Case BorderTypeConstants.DeepSunken
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.Sunken)
                Case BorderTypeConstants.DeepRaised
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.Raised)
                Case BorderTypeConstants.Bump
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.Bump)
                Case BorderTypeConstants.Etched
                    ControlPaint.DrawBorder3D(g, BorderBox, Border3DStyle.Etched)
            End Select

            ' All three texts share this rectangle, inset 10 pixels on the left and 12 on the
            ' right, so two texts given the same position overlap.
            Dim r As New RectangleF(10, 1, b.Width - 22, b.Height - 2)

            If _ShowPercentage Then
                Select Case _PercentagePosition
                    Case PositionConstants.Left
                        sf.Alignment = StringAlignment.Near
                    Case PositionConstants.Center
                        sf.Alignment = StringAlignment.Center
                    Case PositionConstants.Right
                        sf.Alignment = StringAlignment.Far
                End Select
                ' The fraction is shown as a whole percent, e.g. 0.256 becomes "26", giving "26%"
                ' with the default format.
                g.DrawString(_PercentageDisplay.Replace("{0}", CType(_ActualPercentage * 100, Double).ToString("0")), Font, New SolidBrush(ForeColor), r, sf)
            End If

            If _ShowValue Then
                Select Case _ValuePosition
                    Case PositionConstants.Left
                        sf.Alignment = StringAlignment.Near
                    Case PositionConstants.Center
                        sf.Alignment = StringAlignment.Center
                    Case PositionConstants.Right
                        sf.Alignment = StringAlignment.Far
                End Select
                ' The Integer Value is converted to its string form for Replace, so "Value: {0}"
                ' with Value 42 shows "Value: 42".
                g.DrawString(_ValueDisplay.Replace("{0}", _Value), Font, New SolidBrush(ForeColor), r, sf)
            End If

            ' The prompt uses PromptTextColor, while the percentage and value texts use the
            ' control's ForeColor.
            If _ShowText And _TextIsVisible Then
                Select Case _TextPosition
                    Case PositionConstants.Left
                        sf.Alignment = StringAlignment.Near
                    Case PositionConstants.Center
                        sf.Alignment = StringAlignment.Center
                    Case PositionConstants.Right
                        sf.Alignment = StringAlignment.Far
                End Select
                g.DrawString(_PromptText, Font, New SolidBrush(_PromptTextColor), r, sf)
            End If

            ' One copy of the finished bitmap to the screen; the bitmap and its Graphics are then
            ' released.
            e.Graphics.DrawImage(b, 0, 0)
            g.Dispose()
            b.Dispose()

        Catch ex As Exception
            'Dont want errors at runtime.
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  Invalidates the control when resized.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub OzProgressBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' The bitmap is sized from Width and Height at paint time, so a resize needs a full
        ' repaint.
        Invalidate()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  Sets the Styles and updates them.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub OzProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turns on user painting with double buffering once the control loads, so Windows does not
        ' erase the background before each Paint.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Invalidates the canvas when the font changes.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub OzProgressBar_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged

        ' Text is measured and drawn with Font during Paint, so a font change only needs a
        ' repaint.
        Invalidate()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Repositions progress bar when parent status bar changes resized.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub _StatusBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _StatusBar.Resize

        ' Raised by the status bar hooked through the WithEvents field, so the control follows its
        ' panel when the bar changes size.
        RepositionProgressBar()

    End Sub

#End Region

End Class
