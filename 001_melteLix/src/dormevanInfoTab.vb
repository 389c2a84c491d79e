''' <summary>
''' Shows a titled message box control with a header strip (paTop), a body (paBody) holding the
''' message label and an optional icon picked from an image list by enum value. Each appearance and
''' content property stores its value in a field and copies it onto one child control, so the
''' getters return the stored field rather than reading the child. Both constructors call
''' InitializeComponent first, then copy the designer colors into the fields, and then assign Title
''' and Text. The parameterized constructor also sets the icon.
''' </summary>
Public Class dormevanInfoTab
    Private cBackColor, cHeaderColor As Color
    Private cTextColor As Color = Color.Black
    Private cTitleColor As Color = Color.Black
    Private bVisible As Boolean = False

    Public Sub New()

        'Necesario para admitir el Diseñador de Windows Forms
        InitializeComponent()

        'Colores
        cBackColor = paBody.BackColor
        ' The designer colors are read back into the fields so that BackColor and HeaderColor
        ' report what is actually painted until they are set.
        cHeaderColor = paTop.BackColor

        Title = lblTitle.Text
        ' Assigning through the properties copies the designer label texts into _Title and _Text,
        ' which are otherwise Nothing.
        Text = lblText.Text

    End Sub

    Public Sub New(ByVal sTitle As String, ByVal sText As String, ByVal Icon As eIconDisplay)

        'Necesario para admitir el Diseñador de Windows Forms
        InitializeComponent()

        'Colores
        cBackColor = paBody.BackColor
        cHeaderColor = paTop.BackColor

        Title = sTitle
        Text = sText
        IconDisplay = Icon
    End Sub

    Private Sub RefreshMe()
        'Reparintamos los controles para que se refresquen bien
        Me.Refresh()
        ' DoEvents between the refreshes handles pending window messages, so each control repaints
        ' before the next one is refreshed.
        Application.DoEvents()
        lblText.Refresh()
        Application.DoEvents()
        lblTitle.Refresh()
        Application.DoEvents()
        picImg.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub dormevanInfoTab_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the message label 48 pixels narrower and 36 pixels shorter than the body; a
        ' 300x120 body gives a 252x84 label.
        lblText.Width = paBody.Width - 48
        lblText.Height = paBody.Height - 36
    End Sub

    Public Enum eIconDisplay
        None
        People
        ErrorX
        Process
        Folder
        Question
        Clock
        Cards
    End Enum


#Region "Propiedades"

#Region "Apariencia"
#Region "Control Shadowed Properties"
    <System.ComponentModel.Browsable(True)> _
    Public Property TitleColor() As Color
        Get
            Return Me.cTitleColor
        End Get
        Set(ByVal Value As Color)
            cTitleColor = Value
            Me.lblTitle.ForeColor = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property TextColor() As Color
        Get
            Return Me.cTextColor
        End Get
        Set(ByVal Value As Color)
            cTextColor = Value
            Me.lblText.ForeColor = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property BackColor() As Color
        Get
            Return Me.cBackColor
        End Get
        Set(ByVal Value As Color)
            cBackColor = Value
            ' Only the body panel takes this color; the header keeps HeaderColor.
            Me.paBody.BackColor = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property HeaderColor() As Color
        Get
            Return Me.cHeaderColor
        End Get
        Set(ByVal Value As Color)
            cHeaderColor = Value
            Me.paTop.BackColor = Value
        End Set
    End Property
    Private _Icon As eIconDisplay = eIconDisplay.People
    <System.ComponentModel.Browsable(True)> _
    Public Property IconDisplay() As eIconDisplay
        Get
            Return _Icon
        End Get
        Set(ByVal Value As eIconDisplay)
            _Icon = Value
            If Value = eIconDisplay.None Then
                Me.picImg.Image = Nothing
            Else
                ' Enum values map to image indexes offset by one, because None uses no image:
                ' People (1) gives index 0 and Cards (7) gives index 6. ImageList must hold at
                ' least as many images as the highest value used.
                Me.picImg.Image = ImageList.Images.Item(CInt(Value) - 1)
            End If
            Me.picImg.Refresh()
        End Set
    End Property

#End Region
#End Region

#Region "Comportamiento"

    Private WithEvents _ParentControl As Control
    <System.ComponentModel.Browsable(True)> _
    Public Property ParentControl() As Control
        Get
            Return _ParentControl
        End Get
        Set(ByVal Value As Control)
            ' The setter only stores the control, and nothing shown reads this field.
            _ParentControl = Value
        End Set
    End Property

    Private _Title As String
    <System.ComponentModel.Browsable(True)> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
            Me.lblTitle.Text = Value
        End Set
    End Property
    Private _Text As String
    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
            ' Text is stored in its own field, so the getter returns the last assigned string
            ' rather than the control's base Text.
            Me.lblText.Text = Value
        End Set
    End Property
#End Region

#End Region

End Class
