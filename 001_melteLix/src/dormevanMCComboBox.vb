Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Owner-drawn ComboBox whose drop-down list shows ColumnNum columns per item, as wide as
''' ColumnWidth gives them ("121;0" is 121 pixels, then a hidden column), on DropDownBackColor in
''' DropDownForeColor, with grid lines in GridLineColor if asked. The box shows the chosen item's
''' text. Its frame is NormalBorderColor, or HighlightBorderColor while the mouse pointer is over
''' it (HighlightBorderOnMouseEvents); BorderStyle picks the kind of frame and DropDownStyle the
''' kind of box and arrow button.
''' </summary>
Public Class dormevanMCComboBox
    Inherits ComboBox

    ''' <summary>Kind of frame drawn around the box.</summary>
    Public Enum TipiBordi
        ''' <summary>One flat line.</summary>
        STANDARD_BLUE
        ''' <summary>One flat line with a sunken edge inside it.</summary>
        Flat3D
        ''' <summary>One flat line that also parts the arrow button from the text.</summary>
        FlatXP
        ''' <summary>Sunken 3-D edge; the flat line is drawn over it only under the pointer.</summary>
        MITTLERE_3D
    End Enum

    ''' <summary>Kind of box and arrow button.</summary>
    Public Enum CustomDropDownStyle
        ''' <summary>Choice from the list only; flat arrow button in DropDownArrowBackColor.</summary>
        Style1
        ''' <summary>Choice from the list only; the system's arrow button.</summary>
        DropDownList
        ''' <summary>Choice from the list only; arrow button shaded from white to DropDownArrowBackColor.</summary>
        DropDownList2
        ''' <summary>Text can also be typed; the system's arrow button.</summary>
        STANDARD
    End Enum

    ''' <summary>Where the column texts of an item come from.</summary>
    Public Enum CaricamentoCombo
        ''' <summary>Each item shows only its text, in the first column.</summary>
        Manual
        ''' <summary>The columns of a dormevanMCComboBoxItem.</summary>
        ComboBoxItem
        ''' <summary>The columns of a dormevanMCComboBoxItem, or the fields of a bound data row.</summary>
        MultiColumn
    End Enum

    Private mBorderStyle As TipiBordi = TipiBordi.STANDARD_BLUE
    Private mStyle As CustomDropDownStyle = CustomDropDownStyle.STANDARD
    Private mLoadingType As CaricamentoCombo = CaricamentoCombo.Manual
    Private mCasing As CharacterCasing = CharacterCasing.Normal
    Private mintColumnNum As Integer = 1
    Private msColumnWidth As String = ""
    Private mclrArrowBack As Color = SystemColors.Control
    Private mclrDropDownBack As Color = SystemColors.Window
    Private mclrDropDownFore As Color = SystemColors.WindowText
    Private mclrGridLine As Color = Color.LightGray
    Private mblnGridH As Boolean = False
    Private mblnGridV As Boolean = False
    Private mclrNormalBorder As Color = Color.LightGray
    Private mclrHighlightBorder As Color = Color.Blue
    Private mblnHighlightOnMouse As Boolean = True
    Private mblnFastMoving As Boolean = False
    Private mblnHot As Boolean = False
    Private WithEvents mTimer As New System.Windows.Forms.Timer

    Public Sub New()
        MyBase.New()
        DrawMode = DrawMode.OwnerDrawFixed
        mTimer.Interval = 30
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then mTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#Region " Properties "
    <Category("Appearance"), DefaultValue(GetType(TipiBordi), "STANDARD_BLUE")> _
    Public Property BorderStyle() As TipiBordi
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As TipiBordi)
            mBorderStyle = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(CustomDropDownStyle), "STANDARD")> _
    Public Shadows Property DropDownStyle() As CustomDropDownStyle
        Get
            Return mStyle
        End Get
        Set(ByVal value As CustomDropDownStyle)
            mStyle = value
            MyBase.DropDownStyle = If(value = CustomDropDownStyle.STANDARD, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Invalidate()
        End Set
    End Property

    <Category("Data"), DefaultValue(GetType(CaricamentoCombo), "Manual")> _
    Public Property LoadingType() As CaricamentoCombo
        Get
            Return mLoadingType
        End Get
        Set(ByVal value As CaricamentoCombo)
            mLoadingType = value
            Invalidate()
        End Set
    End Property

    <Category("Behavior"), DefaultValue(GetType(CharacterCasing), "Normal"), Description("Case of the characters typed in the box.")> _
    Public Property CharacterCasing() As CharacterCasing
        Get
            Return mCasing
        End Get
        Set(ByVal value As CharacterCasing)
            mCasing = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(1), Description("Number of columns in the drop-down list.")> _
    Public Property ColumnNum() As Integer
        Get
            Return mintColumnNum
        End Get
        Set(ByVal value As Integer)
            mintColumnNum = Math.Max(1, value)
        End Set
    End Property

    <Category("Appearance"), DefaultValue(""), Description("Widths of the columns in pixels, parted by "";"". A column without a width takes the rest of the row; 0 hides it.")> _
    Public Property ColumnWidth() As String
        Get
            Return msColumnWidth
        End Get
        Set(ByVal value As String)
            msColumnWidth = If(value, "")
        End Set
    End Property

    <Category("Appearance")> _
    Public Property DropDownArrowBackColor() As Color
        Get
            Return mclrArrowBack
        End Get
        Set(ByVal value As Color)
            mclrArrowBack = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    Public Property DropDownBackColor() As Color
        Get
            Return mclrDropDownBack
        End Get
        Set(ByVal value As Color)
            mclrDropDownBack = value
        End Set
    End Property

    <Category("Appearance")> _
    Public Property DropDownForeColor() As Color
        Get
            Return mclrDropDownFore
        End Get
        Set(ByVal value As Color)
            mclrDropDownFore = value
        End Set
    End Property

    <Category("Appearance")> _
    Public Property GridLineColor() As Color
        Get
            Return mclrGridLine
        End Get
        Set(ByVal value As Color)
            mclrGridLine = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(False), Description("Draws a line under each row of the list.")> _
    Public Property GridLineHorizontal() As Boolean
        Get
            Return mblnGridH
        End Get
        Set(ByVal value As Boolean)
            mblnGridH = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(False), Description("Draws a line between the columns of the list.")> _
    Public Property GridLineVertical() As Boolean
        Get
            Return mblnGridV
        End Get
        Set(ByVal value As Boolean)
            mblnGridV = value
        End Set
    End Property

    <Category("Appearance")> _
    Public Property NormalBorderColor() As Color
        Get
            Return mclrNormalBorder
        End Get
        Set(ByVal value As Color)
            mclrNormalBorder = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    Public Property HighlightBorderColor() As Color
        Get
            Return mclrHighlightBorder
        End Get
        Set(ByVal value As Color)
            mclrHighlightBorder = value
            Invalidate()
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("The frame takes HighlightBorderColor while the mouse pointer is over the box.")> _
    Public Property HighlightBorderOnMouseEvents() As Boolean
        Get
            Return mblnHighlightOnMouse
        End Get
        Set(ByVal value As Boolean)
            mblnHighlightOnMouse = value
            If Not value Then SetHot(False)
        End Set
    End Property

    ''' <summary>
    ''' A fast pointer can leave the box without a MouseLeave (through its edit part or list); with
    ''' this on, the pointer is checked every ManagingFastMouseMovingInterval milliseconds while the
    ''' frame is highlighted, and the highlight ends once it is gone.
    ''' </summary>
    <Category("Behavior"), DefaultValue(False)> _
    Public Property ManagingFastMouseMoving() As Boolean
        Get
            Return mblnFastMoving
        End Get
        Set(ByVal value As Boolean)
            mblnFastMoving = value
            mTimer.Enabled = value AndAlso mblnHot
        End Set
    End Property

    <Category("Behavior"), DefaultValue(30)> _
    Public Property ManagingFastMouseMovingInterval() As Integer
        Get
            Return mTimer.Interval
        End Get
        Set(ByVal value As Integer)
            mTimer.Interval = Math.Max(1, value)
        End Set
    End Property
#End Region

#Region " Highlight and typing "
    Private ReadOnly Property PointerOver() As Boolean
        Get
            Return ClientRectangle.Contains(PointToClient(MousePosition))
        End Get
    End Property

    Private Sub SetHot(ByVal value As Boolean)
        value = value AndAlso mblnHighlightOnMouse
        If value = mblnHot Then Return
        mblnHot = value
        mTimer.Enabled = value AndAlso mblnFastMoving
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        SetHot(True)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        ' Moving onto the box's own edit part is no leave.
        SetHot(PointerOver)
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        If Not PointerOver Then SetHot(False)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If mCasing = CharacterCasing.Upper Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        ElseIf mCasing = CharacterCasing.Lower Then
            e.KeyChar = Char.ToLower(e.KeyChar)
        End If
        MyBase.OnKeyPress(e)
    End Sub
#End Region

#Region " Columns "
    ''' <summary>Column texts of an item, as LoadingType says.</summary>
    Private Function ColumnTexts(ByVal item As Object) As String()
        If mLoadingType <> CaricamentoCombo.Manual AndAlso TypeOf item Is dormevanMCComboBoxItem Then
            Return DirectCast(item, dormevanMCComboBoxItem).Columns
        End If
        If mLoadingType = CaricamentoCombo.MultiColumn AndAlso TypeOf item Is DataRowView Then
            Return Array.ConvertAll(DirectCast(item, DataRowView).Row.ItemArray, Function(o As Object) Convert.ToString(o))
        End If
        Return New String() {GetItemText(item)}
    End Function

    ''' <summary>Widths from ColumnWidth; -1 where none (or no number) is given.</summary>
    Private Function ColumnWidths() As Integer()
        Dim intWidths(mintColumnNum - 1) As Integer
        Dim sParts() As String = msColumnWidth.Split(";"c)
        For i As Integer = 0 To mintColumnNum - 1
            If i >= sParts.Length OrElse Not Integer.TryParse(sParts(i).Trim, intWidths(i)) Then intWidths(i) = -1
        Next
        Return intWidths
    End Function

    Private Sub DrawCell(ByVal g As Graphics, ByVal sText As String, ByVal r As Rectangle, ByVal clr As Color)
        TextRenderer.DrawText(g, sText, Font, r, clr, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or _
                              TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim blnEdit As Boolean = (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit
        Dim clrBack As Color = If(blnEdit, BackColor, mclrDropDownBack)
        Dim clrFore As Color = If(blnEdit, ForeColor, mclrDropDownFore)
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            clrBack = SystemColors.Highlight
            clrFore = SystemColors.HighlightText
        End If
        If Not Enabled Then clrFore = SystemColors.GrayText
        Using br As New SolidBrush(clrBack)
            e.Graphics.FillRectangle(br, e.Bounds)
        End Using

        If e.Index >= 0 AndAlso e.Index < Items.Count Then
            If blnEdit Then
                ' The box shows the chosen item's text only.
                DrawCell(e.Graphics, GetItemText(Items(e.Index)), e.Bounds, clrFore)
            Else
                Dim sTexts() As String = ColumnTexts(Items(e.Index))
                Dim intWidths() As Integer = ColumnWidths()
                Dim x As Integer = e.Bounds.Left
                Using pen As New Pen(mclrGridLine)
                    For i As Integer = 0 To mintColumnNum - 1
                        Dim w As Integer = If(intWidths(i) >= 0, intWidths(i), Math.Max(0, e.Bounds.Right - x))
                        If w = 0 Then Continue For
                        DrawCell(e.Graphics, If(i < sTexts.Length, sTexts(i), ""), New Rectangle(x, e.Bounds.Top, w, e.Bounds.Height), clrFore)
                        x += w
                        If mblnGridV AndAlso i < mintColumnNum - 1 Then e.Graphics.DrawLine(pen, x - 1, e.Bounds.Top, x - 1, e.Bounds.Bottom - 1)
                    Next
                    If mblnGridH Then e.Graphics.DrawLine(pen, e.Bounds.Left, e.Bounds.Bottom - 1, e.Bounds.Right, e.Bounds.Bottom - 1)
                End Using
            End If
        End If
        If (e.State And DrawItemState.Focus) = DrawItemState.Focus Then e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub
#End Region

#Region " Frame "
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the arrow button and the frame go over what the base painted.
        If m.Msg = 15 AndAlso IsHandleCreated Then
            Using g As Graphics = Graphics.FromHwnd(Handle)
                PaintFrame(g)
            End Using
        End If
    End Sub

    Private Sub PaintFrame(ByVal g As Graphics)
        Dim r As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        If r.Width <= 0 OrElse r.Height <= 0 Then Return
        Dim intButton As Integer = Math.Min(SystemInformation.VerticalScrollBarWidth, ClientSize.Width \ 2)
        Dim rButton As New Rectangle(ClientSize.Width - 2 - intButton, 2, intButton, Math.Max(1, ClientSize.Height - 4))

        If mStyle = CustomDropDownStyle.Style1 OrElse mStyle = CustomDropDownStyle.DropDownList2 Then
            Dim br As Brush
            If mStyle = CustomDropDownStyle.Style1 Then
                br = New SolidBrush(mclrArrowBack)
            Else
                br = New LinearGradientBrush(rButton, Color.White, mclrArrowBack, LinearGradientMode.Vertical)
            End If
            g.FillRectangle(br, rButton)
            br.Dispose()
            ArrowGlyph.DrawArrow(g, If(Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText), _
                                 New Point(rButton.Left + rButton.Width \ 2, rButton.Top + rButton.Height \ 2), ArrowDirection.Down, 4)
        End If

        Using pen As New Pen(If(mblnHot, mclrHighlightBorder, mclrNormalBorder)), penBack As New Pen(BackColor)
            Select Case mBorderStyle
                Case TipiBordi.MITTLERE_3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
                    If mblnHot Then g.DrawRectangle(pen, r)
                Case TipiBordi.Flat3D
                    g.DrawRectangle(pen, r)
                    ControlPaint.DrawBorder3D(g, Rectangle.Inflate(ClientRectangle, -1, -1), Border3DStyle.SunkenOuter)
                Case Else
                    ' The line inside the frame covers the rest of the system's own edge.
                    g.DrawRectangle(penBack, Rectangle.Inflate(r, -1, -1))
                    g.DrawRectangle(pen, r)
                    If mBorderStyle = TipiBordi.FlatXP Then g.DrawLine(pen, rButton.Left - 1, 0, rButton.Left - 1, r.Bottom)
            End Select
        End Using
    End Sub
#End Region

End Class
