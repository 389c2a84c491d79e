' Paints every toolbar button itself, with blended backgrounds, hover and pressed highlighting,
' drop-down arrows, centred text and images, and then calls the base paint. The drop-down and
' click overrides store in mbtnDropDown the button whose menu has just opened. On its next paint
' OnPaint draws that button as a plain outline and clears the field, so the state passes from the
' event handlers to the painter. The constructor turns on user painting and fixes a flat look, and
' the shadowed properties hide those settings from the designer.
Option Compare Text
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class dormevanToolbar
#Region "Private Variables"
	''' <summary>
	''' Button whose menu has just opened. OnButtonDropDown or OnButtonClick sets it, and OnPaint
	''' uses it once and then resets it to Nothing.
	''' </summary>
	Private mbtnDropDown As ToolBarButton
	''' <summary>
	''' Backing field for DropDownAsOne. It starts as False, so only the arrow area opens a menu.
	''' </summary>
	Private mblnDropDownAsOne As Boolean
#End Region
#Region "Paint Event"
	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		Dim mousePoint As Point		'mouse location
		Dim clipRectangle As Rectangle	'rectangle to be painted
		Dim mygraphics As Graphics	'graphics
		Dim buttonRect As Rectangle	'button position
		Dim draw3D As Boolean
		Dim buttonAsDropDown As Boolean
		Dim buttonIsDown As Boolean
		Dim buttonIsEnabled As Boolean
		Dim menuRect As Rectangle
		Dim x As Integer
		Dim y As Integer
		Dim buttonWidth As Integer
		Dim arrowPoints() As Point
		Dim textSize As SizeF

		'get mouse position and rectangle to be painted
		mousePoint = Me.PointToClient(Control.MousePosition)
		' Only buttons that overlap this area are repainted. The mouse point is in client
		' coordinates so it can be tested against button rectangles.
		clipRectangle = e.ClipRectangle

		'get graphics from event arguments
		mygraphics = e.Graphics

		'get mouse state
		Dim mouseState As MouseButtons = Control.MouseButtons
		' True while the left button is held. It chooses the pressed shading factor and skips the
		' offset shadow on the image.
		draw3D = mouseState = MouseButtons.Left

		'setup background blend m_gradient brush
		Dim background As New System.Drawing.Drawing2D.Blend
		' Both blend factors are always set to the same value, so each brush gives one flat
		' colour. For example, 0.2 is 20% of the way from the start colour to _SelectBorder.
		With background
			.Positions = New Single() {0, 1}
			.Factors = New Single(1) {}
		End With

		'draw buttons
		For Each currentButton As ToolBarButton In Me.Buttons
			buttonRect = currentButton.Rectangle

			If clipRectangle.IntersectsWith(buttonRect) Then

				'draw background
				background.Factors(0) = 0.2F
				background.Factors(1) = 0.2F
				Dim backgbrh As New System.Drawing.Drawing2D.LinearGradientBrush(buttonRect, SystemColors.Control, _SelectBorder, 0.0F)
				backgbrh.Blend = background
				mygraphics.FillRectangle(backgbrh, buttonRect)
				backgbrh.Dispose()

				If currentButton.Style = ToolBarButtonStyle.Separator Then
					'paint separator
					x = buttonRect.X + (buttonRect.Width - 1) \ 2
					mygraphics.DrawLine(SystemPens.ControlDark, x, buttonRect.Y + 1, x, buttonRect.Bottom - 3)
				Else
					'get button parameters
					buttonAsDropDown = currentButton.Style = ToolBarButtonStyle.DropDownButton AndAlso Me.DropDownArrows
					buttonIsDown = currentButton.Style = ToolBarButtonStyle.ToggleButton AndAlso currentButton.Pushed
					' Means enabled and under the mouse, not just enabled. It drives the hover
					' highlight.
					buttonIsEnabled = currentButton.Enabled AndAlso buttonRect.Contains(mousePoint)
					' Shrinks the button by one pixel at the top and bottom. The menu area, the
					' highlight box and the text and image positions below all use this smaller
					' rectangle.
					buttonRect.Y += 1
					buttonRect.Height -= 2

					'calculate menu rectangle
					If buttonAsDropDown Then
						' The drop-down area is the right-most 15 pixels, the same width that
						' OnButtonDropDown tests.
						menuRect = New Rectangle(buttonRect.Right - 15, buttonRect.Y, 15, buttonRect.Height)
					Else
						' An empty rectangle has width 0, so buttonWidth below becomes the full
						' button width.
						menuRect = Rectangle.Empty
					End If

					'paint button
					If mbtnDropDown Is currentButton Then
						'clear selected menu
						x = buttonRect.Right - 1
						' Draws the left, top and right edges as an outline for the button whose
						' menu just opened, in place of the highlight. The field is then cleared,
						' so later paints highlight the button normally again.
						mygraphics.DrawLines(SystemPens.ControlDark, New Point() {buttonRect.Location, _
							New Point(buttonRect.X, buttonRect.Bottom), buttonRect.Location, New Point(x, buttonRect.Y), _
							New Point(x, buttonRect.Bottom)})
						mbtnDropDown = Nothing
					ElseIf buttonIsEnabled OrElse buttonIsDown Then
						'paint background selected
						If draw3D Then
							' While the mouse is pressed the factor is 0.6, which keeps more of
							' the Highlight colour than the 0.7 used for hover.
							background.Factors(0) = 0.6F
							background.Factors(1) = 0.6F
						Else
							background.Factors(0) = 0.7F
							background.Factors(1) = 0.7F
						End If
						Dim backgbrhp As LinearGradientBrush = New LinearGradientBrush(buttonRect, SystemColors.Highlight, _SelectBorder, 0.0F)
						backgbrhp.Blend = background
						mygraphics.FillRectangle(backgbrhp, buttonRect)
						backgbrhp.Dispose()
						mygraphics.DrawRectangle(SystemPens.Highlight, buttonRect.X, buttonRect.Y, buttonRect.Width - 1, buttonRect.Height - 1)
						' When pressed, the arrow area gets its own filled box. On hover only a
						' dividing line is drawn at its left edge.
						If buttonAsDropDown Then
							If draw3D Then
								background.Factors(0) = 0.7F
								background.Factors(1) = 0.7F

								Dim backgbrhm As New System.Drawing.Drawing2D.LinearGradientBrush(menuRect, SystemColors.Highlight, _SelectBorder, 0.0F)
								backgbrhm.Blend = background
								mygraphics.FillRectangle(backgbrhm, menuRect)
								backgbrhm.Dispose()
								mygraphics.DrawRectangle(SystemPens.Highlight, menuRect.X, menuRect.Y, menuRect.Width - 1, menuRect.Height - 1)
							Else
								mygraphics.DrawLines(SystemPens.Highlight, New Point() {menuRect.Location, _
										New Point(menuRect.X, menuRect.Bottom - 1)})
							End If
						End If
					End If

					'calculate arrow points
					If buttonAsDropDown Then
						x = menuRect.X + 2
						' The triangle is 8 pixels wide and 4 tall, centred vertically. With
						' menuRect at X=85, Y=1 and Height=20, the points are (89,9), (97,9) and
						' (93,13).
						y = menuRect.Y + (menuRect.Height - 4) \ 2

						arrowPoints = New Point() {New Point(x + 2, y), _
								New Point(x + 10, y), New Point(x + 6, y + 4)}
						If currentButton.Enabled Then
							mygraphics.FillPolygon(SystemBrushes.ControlDarkDark, arrowPoints)
						Else
							mygraphics.FillPolygon(SystemBrushes.ControlDark, arrowPoints)
						End If

					End If

					' Width left for text and image once the arrow area is taken off.
					buttonWidth = buttonRect.Width - menuRect.Width

					'draw text
					If currentButton.Text <> String.Empty Then
						textSize = mygraphics.MeasureString(currentButton.Text, Me.Font)

						If Me.TextAlign = ToolBarTextAlign.Right Then
							' Text goes to the right of the image, and the image-plus-text group
							' is centred. With buttonWidth 60, an image 16 wide and text 30 wide,
							' x = X + 16 + (60-16-30)\2 + 2 = X + 25.
							x = buttonRect.X + Me.ImageSize.Width + _
										CInt((buttonWidth - (Me.ImageSize.Width) - Convert.ToInt32(textSize.Width)) \ 2) + 2
							y = buttonRect.Y + (buttonRect.Height - CInt(textSize.Height)) \ 2
						Else
							' Text is centred across the width and placed below the image, centred
							' in the height that remains.
							x = buttonRect.X + CInt(((buttonWidth - Convert.ToInt32(textSize.Width))) \ 2)
							y = buttonRect.Y + Me.ImageSize.Height + _
									CInt((buttonRect.Height - (Me.ImageSize.Height) - Convert.ToInt32(textSize.Height)) \ 2) + 2
						End If
						If currentButton.Enabled Then
							mygraphics.DrawString(currentButton.Text, Me.Font, SystemBrushes.ControlText, x, y)
						Else
							mygraphics.DrawString(currentButton.Text, Me.Font, SystemBrushes.ControlDark, x, y)
						End If
					Else
						' With no text the size is zero, so the image is centred on its own below.
						textSize = SizeF.Empty
					End If

					'draw image
					If (currentButton.ImageIndex <> -1) AndAlso (ImageList IsNot Nothing) AndAlso _
							 (currentButton.ImageIndex < ImageList.Images.Count) Then

						If Me.TextAlign = ToolBarTextAlign.Right Then
							' Puts the image at the left end of the same centred group the text
							' uses, 1 pixel in.
							x = buttonRect.X + CInt(((buttonWidth - (Me.ImageSize.Width) - Convert.ToInt32(textSize.Width)) \ 2)) + 1
						Else
							x = buttonRect.X + CInt((buttonWidth - Me.ImageSize.Width) \ 2) + 1
						End If
						y = buttonRect.Y + 2
						Dim image As Image = ImageList.Images(currentButton.ImageIndex)
						If Not currentButton.Enabled Then
							' A disabled toggle button that is pushed draws its grey image one
							' pixel up and to the left.
							If buttonIsDown Then
								x -= 1
								y -= 1
							End If
							ControlPaint.DrawImageDisabled(mygraphics, image, x, y, Color.Transparent)
						Else
							If buttonIsEnabled OrElse buttonIsDown Then
								' On hover without a press, a grey copy is drawn first and the
								' real image one pixel up and to the left, giving a shadow. While
								' pressed the image lies flat.
								If Not draw3D Then
									ControlPaint.DrawImageDisabled(mygraphics, image, x, y, Color.Transparent)
									x -= 1
									y -= 1
								End If
							End If
							mygraphics.DrawImage(image, x, y)
						End If
					End If
				End If
			End If

		Next

		'base method
		MyBase.OnPaint(e)


	End Sub
#End Region
#Region "Drop Down as One"
	''' <summary> Controls whether a drop-down button has its drop-down menu displayed
	'''  even if it is clicked in an area other than its drop-down arrow area.</summary>
	<DefaultValue(False), _
	Category("Behavior"), _
	Description("Controls whether a drop-down button has its drop-down menu displayed " & _
		"even if it is clicked in an area other than its drop-down arrow area.")> _
	Public Property DropDownAsOne() As Boolean
		Get
			Return mblnDropDownAsOne
		End Get
		Set(ByVal Value As Boolean)
			mblnDropDownAsOne = Value
		End Set
	End Property

	''' <summary>
	''' Marks the button only when the mouse lies at or right of a point 15 pixels inside its right
	''' edge, so OnPaint outlines it on the next paint.
	''' </summary>
	Protected Overrides Sub OnButtonDropDown(ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
		MyBase.OnButtonDropDown(e)

		Dim mousePoint As Point = Me.PointToClient(Control.MousePosition)
		Dim dropRect As New Rectangle(e.Button.Rectangle.Right - 15, e.Button.Rectangle.Y + 1, e.Button.Rectangle.Width, e.Button.Rectangle.Height - 2)
		With dropRect
			If .Contains(mousePoint) Then
				mbtnDropDown = e.Button
			End If
		End With



	End Sub
	Protected Overrides Sub OnButtonClick(ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
		MyBase.OnButtonClick(e)

		With e.Button
			' When DropDownAsOne is set, a click anywhere on a drop-down button that has a menu
			' opens that menu. The menu appears at the button's lower-left corner, in toolbar
			' coordinates, and the button is marked for the outline.
			If mblnDropDownAsOne AndAlso .Style = ToolBarButtonStyle.DropDownButton AndAlso .DropDownMenu IsNot Nothing Then
				mbtnDropDown = e.Button
				DirectCast(.DropDownMenu, ContextMenu).Show(Me, New Point(CType(.Rectangle.X, Integer), _
				CType(.Rectangle.Bottom, Integer)))
			End If
		End With

	End Sub
#End Region
	Public Sub New()

		' UserPaint makes the control draw through OnPaint. Double buffering with all painting in
		' WM_PAINT keeps the custom drawing from flickering.
		SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)

		'override default oder Appeaance and Division
		MyBase.Appearance = ToolBarAppearance.Flat
		MyBase.Divider = False

	End Sub


#Region "Extended Properties Selected Border"
	''' <summary>
	''' End colour of every background and highlight blend, ActiveBorder by default.
	''' </summary>
	Private _SelectBorder As Color = System.Drawing.SystemColors.ActiveBorder
	Public Property BorderSelectedColor() As Color
		Get
			Return _SelectBorder
		End Get
		Set(ByVal value As Color)
			_SelectBorder = value
		End Set
	End Property
#End Region
#Region "Hide/set readonly unsupported properties"
	''' <summary>
	''' Hidden from the property grid and read-only in the designer, so the flat look set in the
	''' constructor is kept there. Code can still set it.
	''' </summary>
	<Browsable(False), [ReadOnly](True)> _
	Public Shadows Property Appearance( ) As ToolBarAppearance
		Get
			Return MyBase.Appearance
		End Get
		Set(Value As ToolBarAppearance)
			MyBase.Appearance = Value
		End Set
	End Property

	<Browsable(False), [ReadOnly](True)> _
	Public Shadows Property Divider( ) As Boolean
		Get
			Return MyBase.Divider
		End Get
		Set(Value As Boolean)
			MyBase.Divider = Value
		End Set
	End Property

	''' <summary>
	''' Exposes the base border style for reading only.
	''' </summary>
	<Browsable(False)> _
	Public Shadows ReadOnly Property BorderStyle() As System.Windows.Forms.BorderStyle
		Get
			Return MyBase.BorderStyle
		End Get
	End Property


#End Region

End Class
