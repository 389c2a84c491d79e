Imports System.ComponentModel

Namespace Global.dormevan.NavigationBar

    ''' <summary>
    ''' One band of a NaviBar: a page whose controls sit in ClientArea, shown below the bar's header
    ''' while the band is active, and a button in the bar with LargeImage (or SmallImage in the
    ''' small button row) and Text. Click is raised when the user clicks the band's button.
    ''' </summary>
    <ToolboxItem(False)> _
    Public Class NaviBand
        Inherits Control

        Private ReadOnly mClientArea As Panel
        Private mLargeImage As Image
        Private mSmallImage As Image
        Private mLayoutStyle As NaviLayoutStyle = NaviLayoutStyle.ImageAndText

        Public Sub New(ByVal container As IContainer)
            MyBase.New()
            mClientArea = New Panel
            mClientArea.Dock = DockStyle.Fill
            Controls.Add(mClientArea)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>The panel that holds the band's controls; it fills the band.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property ClientArea() As Panel
            Get
                Return mClientArea
            End Get
        End Property

        ''' <summary>Image of the band's large button and of the bar's header.</summary>
        <Category("Appearance")> _
        Public Property LargeImage() As Image
            Get
                Return mLargeImage
            End Get
            Set(ByVal value As Image)
                mLargeImage = value
                RepaintBar()
            End Set
        End Property

        ''' <summary>Image of the band's small button, in the row at the foot of the bar.</summary>
        <Category("Appearance")> _
        Public Property SmallImage() As Image
            Get
                Return mSmallImage
            End Get
            Set(ByVal value As Image)
                mSmallImage = value
                RepaintBar()
            End Set
        End Property

        <Category("Appearance"), DefaultValue(GetType(NaviLayoutStyle), "ImageAndText")> _
        Public Property LayoutStyle() As NaviLayoutStyle
            Get
                Return mLayoutStyle
            End Get
            Set(ByVal value As NaviLayoutStyle)
                mLayoutStyle = value
                RepaintBar()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RepaintBar()
        End Sub

        ''' <summary>Raised by the bar when the band's button is clicked.</summary>
        Friend Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Private Sub RepaintBar()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

    End Class

End Namespace
