Option Compare Text
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' A rectangle with a shadow, a fill, a border and a text. The fill is BackgroundTexture when set,
''' else the hatch when HatchOptions has a pen colour, else the gradient when GradiantOptions has
''' both colours, else FillColor. AlphaBlend makes the shadow and the fill see-through (255 =
''' opaque). Any change of an option object repaints the shape.
''' </summary>
Public Class dormevanShape
    Inherits System.Windows.Forms.Control

#Region " Declarations "
    Private _AlphaBlend As Byte = 255
    Private _BackgroundTexture As Image
    Private _FillColor As Color = Color.White
    Private WithEvents _BorderOptions As New BorderProperties(1, Color.Black, False, DashStyle.Solid, Border3DStyle.Flat, Color.Empty, Color.Empty, LinearGradientMode.Horizontal)
    Private WithEvents _GradiantOptions As New GradiantProperties(Color.Empty, Color.Empty, LinearGradientMode.Horizontal)
    Private WithEvents _HatchOptions As New HatchProperties(Color.Empty, Color.Transparent, HatchStyle.Horizontal)
    Private WithEvents _ShadowOptions As New ShadowProperties(Color.DarkGray, Shadowpositions.BottomRight, 0)
    Private WithEvents _TextOptions As New TextProperties("", Control.DefaultFont, Color.Black, ContentAlignment.TopCenter)
#End Region

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

#Region " Properties "
    <Description("Opacity of the shadow and the fill, from 0 (clear) to 255 (opaque)"), DefaultValue(GetType(Byte), "255")> _
    Public Property AlphaBlend() As Byte
        Get
            Return _AlphaBlend
        End Get
        Set(ByVal value As Byte)
            _AlphaBlend = value
            Invalidate()
        End Set
    End Property

    Public Property BackgroundTexture() As Image
        Get
            Return _BackgroundTexture
        End Get
        Set(ByVal value As Image)
            _BackgroundTexture = value
            Invalidate()
        End Set
    End Property

    Public Property FillColor() As Color
        Get
            Return _FillColor
        End Get
        Set(ByVal value As Color)
            _FillColor = value
            Invalidate()
        End Set
    End Property

    Public Property BorderOptions() As BorderProperties
        Get
            Return _BorderOptions
        End Get
        Set(ByVal value As BorderProperties)
            _BorderOptions = value
            Invalidate()
        End Set
    End Property

    Public Property GradiantOptions() As GradiantProperties
        Get
            Return _GradiantOptions
        End Get
        Set(ByVal value As GradiantProperties)
            _GradiantOptions = value
            Invalidate()
        End Set
    End Property

    Public Property HatchOptions() As HatchProperties
        Get
            Return _HatchOptions
        End Get
        Set(ByVal value As HatchProperties)
            _HatchOptions = value
            Invalidate()
        End Set
    End Property

    Public Property ShadowOptions() As ShadowProperties
        Get
            Return _ShadowOptions
        End Get
        Set(ByVal value As ShadowProperties)
            _ShadowOptions = value
            Invalidate()
        End Set
    End Property

    Public Property TextOptions() As TextProperties
        Get
            Return _TextOptions
        End Get
        Set(ByVal value As TextProperties)
            _TextOptions = value
            Invalidate()
        End Set
    End Property
#End Region

#Region " Paint "
    Private Sub Options_PropertyChanged() Handles _BorderOptions.PropertyChanged, _GradiantOptions.PropertyChanged, _
            _HatchOptions.PropertyChanged, _ShadowOptions.PropertyChanged, _TextOptions.PropertyChanged
        Invalidate()
    End Sub

    ''' <summary>
    ''' The colour with its alpha scaled by AlphaBlend; Empty and Transparent stay clear.
    ''' </summary>
    Private Function Blend(ByVal c As Color) As Color
        Return Color.FromArgb(CInt(c.A) * _AlphaBlend \ 255, c)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics

        ' The shadow is the shape moved ShadowWidth pixels towards the sides its position names
        ' (BottomRight: right and down); the shape keeps clear of those sides.
        Dim iShadow As Integer = Math.Max(0, CInt(_ShadowOptions.ShadowWidth))
        Dim sPos As String = _ShadowOptions.ShadowPostion.ToString
        Dim dx As Integer = If(sPos Like "*Left*", -iShadow, If(sPos Like "*Right*", iShadow, 0))
        Dim dy As Integer = If(sPos Like "*Top*", -iShadow, If(sPos Like "*Bottom*", iShadow, 0))
        Dim body As New Rectangle(Math.Max(0, -dx), Math.Max(0, -dy), Width - Math.Abs(dx), Height - Math.Abs(dy))
        If body.Width <= 0 OrElse body.Height <= 0 Then Return
        If dx <> 0 OrElse dy <> 0 Then
            Using br As New SolidBrush(Blend(_ShadowOptions.ShadowColor))
                g.FillRectangle(br, New Rectangle(body.X + dx, body.Y + dy, body.Width, body.Height))
            End Using
        End If

        Dim fill As Brush
        If _BackgroundTexture IsNot Nothing Then
            Dim ia As New Imaging.ImageAttributes
            ia.SetColorMatrix(New Imaging.ColorMatrix With {.Matrix33 = _AlphaBlend / 255.0F})
            fill = New TextureBrush(_BackgroundTexture, New Rectangle(Point.Empty, _BackgroundTexture.Size), ia)
        ElseIf Not _HatchOptions.PenColor.IsEmpty Then
            fill = New HatchBrush(_HatchOptions.HatchStyle, Blend(_HatchOptions.PenColor), Blend(_HatchOptions.BackColor))
        ElseIf Not (_GradiantOptions.StartColor.IsEmpty OrElse _GradiantOptions.EndColor.IsEmpty) Then
            fill = New LinearGradientBrush(body, Blend(_GradiantOptions.StartColor), Blend(_GradiantOptions.EndColor), _GradiantOptions.GradiantStyle)
        Else
            fill = New SolidBrush(Blend(_FillColor))
        End If
        g.FillRectangle(fill, body)
        fill.Dispose()

        _BorderOptions.Draw(g, body)

        If Not String.IsNullOrEmpty(_TextOptions.Text) Then
            ' ContentAlignment holds one bit per cell: &H111 are the left column, &H222 the centre;
            ' below &H10 is the top row, below &H100 the middle one.
            Dim a As Integer = _TextOptions.TextAlignment
            Dim sf As New StringFormat
            sf.Alignment = If((a And &H111) <> 0, StringAlignment.Near, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Far))
            sf.LineAlignment = If(a < &H10, StringAlignment.Near, If(a < &H100, StringAlignment.Center, StringAlignment.Far))
            Using br As New SolidBrush(_TextOptions.TextColor)
                g.DrawString(_TextOptions.Text, If(_TextOptions.TextFont, Me.Font), br, body, sf)
            End Using
        End If
    End Sub
#End Region

End Class
