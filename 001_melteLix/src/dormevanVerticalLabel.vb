' A label that draws its own text rotated to read from bottom to top. It keeps the text in its own
' field and repaints whenever the text changes or the control is resized.
Option Compare Text

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class dormevanVerticalLabel

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call


	End Sub

	Dim labelText As String
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		Dim lineCap As New Pen(Color.Empty, 0)
		Dim lineBrush As New SolidBrush(Color.Empty)
		Dim colorBrush As New SolidBrush(Me.ForeColor)

		MyBase.OnPaint(e)

		Dim w, h As Single
		w = Me.Size.Width
		h = Me.Size.Height
		e.Graphics.DrawRectangle(lineCap, 0, 0, w, h)
		e.Graphics.FillRectangle(lineBrush, 0, 0, w, h)

		' Moving the origin to the bottom-left corner and then rotating 270 degrees makes the
		' string start at the bottom edge and run upward.
		e.Graphics.TranslateTransform(0, h)
		e.Graphics.RotateTransform(270)
		e.Graphics.DrawString(labelText, Me.Font, colorBrush, 0, 0)
		lineCap.Dispose()
		lineBrush.Dispose()
		colorBrush.Dispose()

	End Sub

	''' <summary>
	''' The drawing origin depends on the height, so every resize must repaint.
	''' </summary>
	Private Sub VTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		Invalidate()
	End Sub
	<Description("Text is displayed vertiaclly in container"), Category("Verticallabel")> _
	Public Overrides Property Text() As String
		Get
			Return labelText
		End Get
		Set(ByVal Value As String)
			labelText = Value
			Invalidate()
		End Set
	End Property
End Class
