' A popup notification form that slides in from a screen edge, can close itself after DisplayTime
' seconds, and slides back out before disposing itself. Callers set Title, Text, IconDisplay,
' MoveDirection and DisplayTime, either directly or through the Show and AssignToControl
' overloads. Show then runs pShow, which fixes one coordinate from _Direction and animates the
' other in 5-pixel steps every 10 ms on the calling thread, pumping messages through RefreshMe.
' Every close path (a click, the timer, Hide, or the mouse leaving the parent control) goes
' through MeClose, which raises ClickNotify and then runs pMeClose. bVisible makes a second Show
' while the popup is up hide it instead.
Option Explicit On 
Option Strict On
#Region " frmNotify2 | Notificador final "
Friend Class frmNotify2

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        'Asignación de colores
        cBackColor = Me.BackColor
        cHeaderColor = Me.BackColor
        'Inicialización
        Init()
        ' Leaves only a 10-pixel strip of the form at the top-left corner until pShow positions
        ' it.
        Me.Left = -(Me.Width) + 10
        Me.Top = -(Me.Height) + 10
        ' Reads the designer's alignment so that the TextAlign getter matches the label before
        ' anything sets it.
        _TextAlign = Me.lblText.TextAlign
    End Sub

#Region " Declarations"
    'Colores del control
    Private cBackColor As Color, cHeaderColor As Color, cTextColor As Color = Color.Black, cTitleColor As Color = Color.Black
    ''' <summary>
    ''' In seconds. Zero means the popup stays until it is clicked or hidden, because pShow only
    ''' starts Timer when the value is above zero.
    ''' </summary>
    Private nTime As Integer = 0    'Tiempo de visualización del popup
    'Parent Control
    Private WithEvents _ParentControl As Control
    'Control de visibilidad externa
    Private bVisible As Boolean = False
    'Propiedades enumeradas
    Private _Title As String
    Private _Text As String
    Private _Direction As Funciones.eMoveDirection = eMoveDirection.BottomRight
    Private _Icon As Funciones.eIconDisplay = eIconDisplay.People
    Private _TextAlign As ContentAlignment
    'Threads
    Private thClose As System.Threading.Thread
    Private thShow As System.Threading.Thread

    'Propiedades del control popup
    Public Click As Boolean = False

    ''' <summary>
    ''' Raised on every close that goes through MeClose, not only on clicks. The public Click field
    ''' is set to True only by the three click handlers, so handlers can read it to tell the cases
    ''' apart.
    ''' </summary>
    Public Event ClickNotify As System.EventHandler

    Private WithEvents glass As New dormevanGlassEffect()

#End Region

#Region " Properties "
    Public Property TextAlign() As ContentAlignment
        Get
            Return Me._TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            Me._TextAlign = Value
            Me.lblText.TextAlign = Value
        End Set
    End Property
    Public Property TitleColor() As Color
        Get
            Return Me.cTitleColor
        End Get
        Set(ByVal value As Color)
            Me.cTitleColor = value
            Me.lblTitle.ForeColor = value
        End Set
    End Property
    Public Property TextColor() As Color
        Get
            Return Me.cTextColor
        End Get
        Set(ByVal Value As Color)
            Me.cTextColor = Value
            Me.lblText.ForeColor = Value
        End Set
    End Property
    Public Property IconDisplay() As Funciones.eIconDisplay
        Get
            Return Me._Icon
        End Get
        Set(ByVal Value As Funciones.eIconDisplay)
            Me._Icon = Value
            AssigIcon(Value)
        End Set
    End Property
    Public Property ParentControl() As Control
        Get
            Return Me._ParentControl
        End Get
        Set(ByVal Value As Control)
            Me._ParentControl = Value
        End Set
    End Property
    Public Property DisplayTime() As Integer
        Get
            Return Me.nTime
        End Get
        Set(ByVal Value As Integer)
            Me.nTime = Value
            If Value > 0 Then
                ' Timer.Interval is in milliseconds, so 5 seconds gives 5000. A zero or negative
                ' value keeps the previous interval.
                Me.Timer.Interval = Value * 1000
            End If
        End Set
    End Property
    Public Property MoveDirection() As Funciones.eMoveDirection
        Get
            Return Me._Direction
        End Get
        Set(ByVal Value As Funciones.eMoveDirection)
            Me._Direction = Value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal Value As String)
            Me._Title = Value
            Me.lblTitle.Text = Value
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            Return Me._Text
        End Get
        Set(ByVal Value As String)
            Me._Text = Value
            Me.lblText.Text = Value
        End Set
    End Property
    Public ReadOnly Property Showing() As Boolean
        Get
            Return Me.bVisible
        End Get
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Errors raised while sliding out or disposing are ignored. Handlers still receive
    ''' ClickNotify, with Nothing as sender and arguments.
    ''' </summary>
    Public Overloads Sub Hide()
        'Ocultación del popup
        On Error Resume Next
        Me.MeClose(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Storing the control in the WithEvents field hooks its MouseHover and MouseLeave events, so
    ''' hovering shows the popup and leaving hides it.
    ''' </summary>
    Public Sub AssignToControl(ByRef ParentControl As Control, ByVal sTitle As String, ByVal sText As String)
        Me._ParentControl = ParentControl
        'Title
        Me.Title = sTitle
        'Text
        Me.Text = sText
    End Sub
    Public Sub AssignToControl(ByRef ParentControl As Control, ByVal sTitle As String, ByVal sText As String, ByVal Seconds As Integer)
        'Display Time
        Me.DisplayTime = Seconds
        'Asignar control padre
        Me._ParentControl = ParentControl
        'Title
        Me.Title = sTitle
        'Text
        Me.Text = sText
    End Sub
    Public Overloads Sub Show(ByVal sTitle As String, ByVal sText As String, ByVal Seconds As Integer)
        'Display Time
        Me.DisplayTime = Seconds
        'Title
        Me.Title = sTitle
        'Text
        Me.Text = sText
        'Mostrar popup
        Me.Show()
    End Sub
    Public Overloads Sub Show(ByVal sTitle As String, ByVal sText As String)
        'Title
        Me.Title = sTitle
        'Text
        Me.Text = sText
        'Mostrar popup
        Me.Show()
    End Sub
    Public Overloads Sub Show()
        'Mostrar popup
        Me.pShow()
    End Sub
#End Region
    Private Sub Init()
        ' Sizes handed to the glass helper. The effect is applied now if glass is already enabled,
        ' or later when the GlassEffectEnabled event fires.
        glass.TopBarSize = 40
        glass.BottomBarSize = 25
        glass.LeftBarSize = 10
        glass.RightBarSize = 10

        If dormevanGlassEffect.GlassEnabled Then glass.ShowEffect(Me, Me.lblTitle, Me.picImg)
    End Sub

    Private Sub glass_GlassEffectEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles glass.GlassEffectEnabled
        glass.ShowEffect(Me, Me.lblTitle, Me.picImg)
    End Sub

#Region " PShow "
    ''' <summary>
    ''' Acts as a toggle: when the popup is already showing, it hides and disposes it instead of
    ''' showing it again.
    ''' </summary>
    Private Sub pShow()
        'Control
        If Not Me.bVisible Then
            Me.bVisible = True
        Else
            Me.Hide()
            Exit Sub
        End If
        'Activar control
        Me.Visible = True
        Dim i As Integer
        ' Fixes the coordinate that does not move; the loops below animate the other one. For any
        ' direction not listed, the method exits with the form visible and bVisible set, but
        ' without animation or timer.
        Select Case Me._Direction
            Case eMoveDirection.TopRight
                Me.Left = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)
            Case eMoveDirection.TopLeft
                Me.Left = 10
            Case eMoveDirection.BottomRight
                Me.Left = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)
            Case eMoveDirection.BottomLeft
                Me.Left = 10
            Case eMoveDirection.LeftTop
                Me.Top = 10
            Case eMoveDirection.LeftBottom
                Me.Top = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10)
            Case eMoveDirection.RightTop
                Me.Top = 10
            Case eMoveDirection.RightBottom
                Me.Top = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10)
            Case Else
                Exit Sub
        End Select
        'Arriba
        If Me._Direction = eMoveDirection.TopRight OrElse Me._Direction = eMoveDirection.TopLeft Then
            ' Example: with Height 100, Top runs -100, -95, … 10, which is 23 steps of about 10 ms
            ' each. The IsDisposed check is needed because DoEvents in RefreshMe can process a
            ' click that closes and disposes the form in the middle of the loop.
            For i = -Me.Height To 10 Step 5
                Me.Top = i
                RefreshMe()
                If Me.IsDisposed Then Exit Sub
                Threading.Thread.Sleep(10)
            Next
            'Lateral
        ElseIf Me._Direction = eMoveDirection.RightBottom OrElse Me._Direction = eMoveDirection.RightTop OrElse _
         Me._Direction = eMoveDirection.LeftTop OrElse Me._Direction = eMoveDirection.LeftBottom Then
            If Me._Direction = eMoveDirection.RightBottom OrElse Me._Direction = eMoveDirection.RightTop Then
                'Derecha
                For i = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width + Me.Width To System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10) Step -5
                    Me.Left = i
                    RefreshMe()
                    If Me.IsDisposed Then Exit Sub
                    Threading.Thread.Sleep(10)
                Next
            Else
                'Izquierda
                For i = -Me.Width To 10 Step 5
                    Me.Left = i
                    RefreshMe()
                    If Me.IsDisposed Then Exit Sub
                    Threading.Thread.Sleep(10)
                Next
            End If
            'Abajo
        Else
            ' Mirrors the right-edge case vertically and ends 10 pixels above the bottom of the
            ' primary screen.
            For i = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height + Me.Height To System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10) Step -5
                Me.Top = i
                RefreshMe()
                If Me.IsDisposed Then Exit Sub
                Threading.Thread.Sleep(10)
            Next
        End If
        'Hilo para el cierre del control
        If Me.DisplayTime > 0 Then
            ' The countdown starts only after the slide-in has finished, so the display time does
            ' not include the animation.
            Me.Timer.Enabled = True
        End If
    End Sub
#End Region

#Region " IU Events "
    Private Sub lblText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblText.Click
        'Activar click activo
        Me.Click = True
        Me.MeClose(sender, e)
    End Sub
    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        'Activar click activo
        Me.Click = True
        Me.MeClose(sender, e)
    End Sub
    Private Sub picImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImg.Click
        'Activar click activo
        Me.Click = True
        Me.MeClose(sender, e)
    End Sub
#End Region

#Region " Métodos Privados "

    ''' <summary>
    ''' Calling DoEvents after each Refresh keeps the form painting and responsive during the
    ''' blocking animation loops. It also lets clicks and timer ticks run in the middle of a loop.
    ''' </summary>
    Private Sub RefreshMe()
        'Método para refrescar el área central del control
        Me.Refresh()
        Application.DoEvents()
        Me.lblText.Refresh()
        Application.DoEvents()
        Me.lblTitle.Refresh()
        Application.DoEvents()
        Me.picImg.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub MeClose(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Lanzar el evento click
        RaiseEvent ClickNotify(sender, e)
        'Cerrarme
        Me.pMeClose()
    End Sub

    Private Sub pMeClose()
        'Timer
        Me.Timer.Enabled = False
        Dim i As Integer
        If Me._Direction = eMoveDirection.TopRight OrElse Me._Direction = eMoveDirection.TopLeft Then
            'Arriba
            For i = 10 To -(Me.Height + 2) Step -5
                Me.Top = i
                RefreshMe()
                Threading.Thread.Sleep(10)
            Next
        ElseIf Me._Direction = eMoveDirection.BottomRight OrElse Me._Direction = eMoveDirection.BottomLeft Then
            'Abajo
            For i = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10) To System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height + Me.Height + 2 Step 5
                Me.Top = i
                RefreshMe()
                Threading.Thread.Sleep(10)
            Next
        ElseIf Me._Direction = eMoveDirection.LeftBottom OrElse Me._Direction = eMoveDirection.LeftTop Then
            'Izquierda
            For i = 10 To -(Me.Width + 2) Step -5
                Me.Left = i
                RefreshMe()
                Threading.Thread.Sleep(10)
            Next
        ElseIf Me._Direction = eMoveDirection.RightTop OrElse Me._Direction = eMoveDirection.RightBottom Then
            'Derecha
            For i = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10) To System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width + Me.Width + 2 Step 5
                Me.Left = i
                RefreshMe()
                Threading.Thread.Sleep(10)
            Next
        End If
        'Descargar componentes
        Me._ParentControl = Nothing
        Me.Dispose(True)
        Me.bVisible = False
        Exit Sub
    End Sub

    Private Sub _ParentControl_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ParentControl.MouseLeave
        ' Hides only when the popup is showing, because Hide always goes through MeClose and
        ' disposes the form.
        If Me.bVisible Then Me.Hide()
    End Sub
    Private Sub _ParentControl_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ParentControl.MouseHover
        ' Hovering while the popup is already showing goes through pShow's toggle and hides it.
        Me.Show()
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Me.MeClose(sender, e)
    End Sub

    Private Sub AssigIcon(ByVal Icon As Funciones.eIconDisplay)
        Dim myIcon As System.Drawing.Icon = SystemIcons.Information
        ' Relies on the enum order: values from SystemApplication through SystemWinLogo map to
        ' system icons at their natural size, and every other value selects an image from
        ' ImageList.
        If Icon >= eIconDisplay.SystemApplication AndAlso Icon <= eIconDisplay.SystemWinLogo Then
            'Selección de los iconos predeterminados de IU
            Select Case Icon
                Case eIconDisplay.SystemApplication
                    myIcon = SystemIcons.Application
                Case eIconDisplay.SystemAsterisk
                    myIcon = SystemIcons.Asterisk
                Case eIconDisplay.SystemError
                    myIcon = SystemIcons.Error
                Case eIconDisplay.SystemExclamation
                    myIcon = SystemIcons.Exclamation
                Case eIconDisplay.SystemHand
                    myIcon = SystemIcons.Hand
                Case eIconDisplay.SystemInformation
                    myIcon = SystemIcons.Information
                Case eIconDisplay.SystemQuestion
                    myIcon = SystemIcons.Question
                Case eIconDisplay.SystemWarning
                    myIcon = SystemIcons.Warning
                Case eIconDisplay.SystemWinLogo
                    myIcon = SystemIcons.WinLogo
            End Select
            Me.picImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.picImg.Image = myIcon.ToBitmap
        Else
            'Asignación del icono correspondiente al tipo
            Me.picImg.SizeMode = PictureBoxSizeMode.StretchImage
            ' Uses the enum's numeric value as the image index, stretched to fit the picture box.
            Me.picImg.Image = ImageList.Images(Icon)
        End If
        Me.picImg.Refresh()
    End Sub

#End Region

End Class
#End Region
