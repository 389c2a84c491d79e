Imports System.ComponentModel

''' <summary>
''' Picture button: it shows img, img_on while the mouse pointer is over it and img_click while it
''' is pressed (each falls back to img when not set); img_back is its background picture. When
''' filename is set, img is read from that file in folder (the program's folder when folder is
''' empty).
''' </summary>
Public Class dormevanButtonTrip
    Inherits Button

    Private mImg As Image
    Private mImgOn As Image
    Private mImgClick As Image
    Private msFileName As String
    Private msFolder As String
    Private mblnOver As Boolean = False

#Region " Properties "
    <Category("Appearance"), Description("Picture shown normally.")> _
    Public Property img() As Image
        Get
            Return mImg
        End Get
        Set(ByVal value As Image)
            mImg = value
            Image = CurrentImage(False)
        End Set
    End Property

    <Category("Appearance"), Description("Picture shown while the mouse pointer is over the button.")> _
    Public Property img_on() As Image
        Get
            Return mImgOn
        End Get
        Set(ByVal value As Image)
            mImgOn = value
            Image = CurrentImage(False)
        End Set
    End Property

    <Category("Appearance"), Description("Picture shown while the button is pressed.")> _
    Public Property img_click() As Image
        Get
            Return mImgClick
        End Get
        Set(ByVal value As Image)
            mImgClick = value
        End Set
    End Property

    <Category("Appearance"), Description("Background picture of the button.")> _
    Public Property img_back() As Image
        Get
            Return BackgroundImage
        End Get
        Set(ByVal value As Image)
            BackgroundImage = value
        End Set
    End Property

    <Category("Appearance"), Description("File that img is read from.")> _
    Public Property filename() As String
        Get
            Return msFileName
        End Get
        Set(ByVal value As String)
            msFileName = value
            LoadFile()
        End Set
    End Property

    <Category("Appearance"), Description("Folder of filename; empty for the program's folder.")> _
    Public Property folder() As String
        Get
            Return msFolder
        End Get
        Set(ByVal value As String)
            msFolder = value
            LoadFile()
        End Set
    End Property
#End Region

    ''' <summary>A missing file leaves img as it was.</summary>
    Private Sub LoadFile()
        If String.IsNullOrEmpty(msFileName) Then Return
        Dim sPath As String = IO.Path.Combine(If(String.IsNullOrEmpty(msFolder), Application.StartupPath, msFolder), msFileName)
        If IO.File.Exists(sPath) Then img = Image.FromFile(sPath)
    End Sub

    Private Function CurrentImage(ByVal blnPressed As Boolean) As Image
        If blnPressed AndAlso mImgClick IsNot Nothing Then Return mImgClick
        If mblnOver AndAlso mImgOn IsNot Nothing Then Return mImgOn
        Return mImg
    End Function

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        mblnOver = True
        Image = CurrentImage(False)
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        mblnOver = False
        Image = CurrentImage(False)
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then Image = CurrentImage(True)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        Image = CurrentImage(False)
        MyBase.OnMouseUp(e)
    End Sub

End Class
