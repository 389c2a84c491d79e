Imports System.ComponentModel

''' <summary>
''' Small flat image button (15 x 15 by default, like the navigator buttons of dormevanMdiManager).
''' Setting ImageTransparent makes that colour of the current Image transparent, so Image is set
''' first; ToolTipText is shown while the pointer rests on the button.
''' </summary>
Public Class ButtonMini
    Inherits Button

    Private _ImageTransparent As Color = Color.Empty
    Private _ToolTipText As String
    Private _ToolTip As ToolTip

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = Windows.Forms.FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 0
        Me.TabStop = False
    End Sub

    Protected Overrides ReadOnly Property DefaultSize() As Size
        Get
            Return New Size(15, 15)
        End Get
    End Property

    <Category("Appearance"), Description("Colour of Image that is shown transparent; Empty keeps every pixel.")> _
    Public Property ImageTransparent() As Color
        Get
            Return _ImageTransparent
        End Get
        Set(ByVal value As Color)
            _ImageTransparent = value
            ' Image is replaced by a copy in which this colour is transparent.
            If Not value.IsEmpty AndAlso TypeOf Image Is Bitmap Then
                Dim bmp As New Bitmap(Image)
                bmp.MakeTransparent(value)
                Image = bmp
            End If
        End Set
    End Property

    <Category("Appearance"), Description("Text shown while the pointer rests on the button.")> _
    Public Property ToolTipText() As String
        Get
            Return _ToolTipText
        End Get
        Set(ByVal value As String)
            _ToolTipText = value
            If _ToolTip Is Nothing Then
                If String.IsNullOrEmpty(value) Then Return
                _ToolTip = New ToolTip
            End If
            _ToolTip.SetToolTip(Me, value)
        End Set
    End Property

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _ToolTip IsNot Nothing Then _ToolTip.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
