Imports System.ComponentModel

''' <summary>
''' Paints the MDI client area of ParentForm: its back colour, Image placed at ImageAlign and a
''' border of BorderStyle, as the client's background, made again whenever the client is resized.
''' The form may become an MDI container after ParentForm is set.
''' </summary>
Public Class dormevanMdiClientColor
    Inherits Component

    Private mParentForm As Form
    Private WithEvents mMdiClient As MdiClient
    Private mBorderStyle As BorderStyle = BorderStyle.Fixed3D
    Private mImage As Image
    Private mImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private mBackground As Bitmap

    <Category("Behavior"), Description("The MDI form whose client area is painted.")> _
    Public Property ParentForm() As Form
        Get
            Return mParentForm
        End Get
        Set(ByVal value As Form)
            If mParentForm IsNot Nothing Then RemoveHandler mParentForm.ControlAdded, AddressOf ParentForm_ControlAdded
            mParentForm = value
            mMdiClient = Nothing
            If value Is Nothing Then Exit Property
            AddHandler value.ControlAdded, AddressOf ParentForm_ControlAdded
            For Each ctl As Control In value.Controls
                If TypeOf ctl Is MdiClient Then mMdiClient = CType(ctl, MdiClient)
            Next
            UpdateClient()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(BorderStyle), "Fixed3D")> _
    Public Property BorderStyle() As BorderStyle
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            mBorderStyle = value
            UpdateClient()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(CType(Nothing, Image))> _
    Public Property Image() As Image
        Get
            Return mImage
        End Get
        Set(ByVal value As Image)
            mImage = value
            UpdateClient()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(ContentAlignment), "MiddleCenter")> _
    Public Property ImageAlign() As ContentAlignment
        Get
            Return mImageAlign
        End Get
        Set(ByVal value As ContentAlignment)
            mImageAlign = value
            UpdateClient()
        End Set
    End Property

    Private Sub ParentForm_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
        If Not TypeOf e.Control Is MdiClient Then Exit Sub
        mMdiClient = CType(e.Control, MdiClient)
        UpdateClient()
    End Sub

    Private Sub mMdiClient_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles mMdiClient.Resize, mMdiClient.BackColorChanged
        UpdateClient()
    End Sub

    ''' <summary>Draws the client's background at its present size.</summary>
    Private Sub UpdateClient()
        If mMdiClient Is Nothing Then Exit Sub
        Dim rct As Rectangle = mMdiClient.ClientRectangle
        If rct.Width <= 0 OrElse rct.Height <= 0 Then Exit Sub
        Dim bmp As New Bitmap(rct.Width, rct.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(mMdiClient.BackColor)
            If mImage IsNot Nothing Then g.DrawImage(mImage, New Rectangle(ImageLocation(rct, mImage.Size), mImage.Size))
            Select Case mBorderStyle
                Case BorderStyle.FixedSingle
                    ControlPaint.DrawBorder(g, rct, SystemColors.ControlDark, ButtonBorderStyle.Solid)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(g, rct, Border3DStyle.Sunken)
            End Select
        End Using
        mMdiClient.BackgroundImageLayout = ImageLayout.None
        mMdiClient.BackgroundImage = bmp
        If mBackground IsNot Nothing Then mBackground.Dispose()
        mBackground = bmp
    End Sub

    Private Function ImageLocation(ByVal rct As Rectangle, ByVal sz As Size) As Point
        Dim x As Integer = rct.Left
        Dim y As Integer = rct.Top
        Select Case mImageAlign
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                x += (rct.Width - sz.Width) \ 2
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                x = rct.Right - sz.Width
        End Select
        Select Case mImageAlign
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                y += (rct.Height - sz.Height) \ 2
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                y = rct.Bottom - sz.Height
        End Select
        Return New Point(x, y)
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso mBackground IsNot Nothing Then mBackground.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
