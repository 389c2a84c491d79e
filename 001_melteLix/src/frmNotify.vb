' Implements a popup notification form that slides in from a chosen screen edge or corner, shows a
' title, text and icon, then slides back out and disposes itself. Show and the hover of an
' assigned control both lead to pShow, which places and animates the form on the calling thread
' and then starts the display timer. Clicks, the timer, Hide and leaving the control all go
' through MeClose into pMeClose. The bAnimating and bClosePending flags are shared by both paths,
' so a close asked for mid-slide waits until the slide-in ends.
Option Explicit On 
Option Strict On

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Threading

Partial Friend Class frmNotify
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Captures the designer's panel colors so BackColor and HeaderColor report them before
        ' anything is set.
        cBackColor = paBody.BackColor
        cHeaderColor = paTop.BackColor

        'InitializeComponent guess this form height and width
        Me.Width = 264
        Me.Height = 128
        ' Parks the 264x128 form almost entirely above and to the left of the screen, at (-254,
        ' -118), so it stays out of sight until pShow places it.
        Me.Left = -Width + 10
        Me.Top = -Height + 10
        _TextAlign = lblText.TextAlign
    End Sub

    Private cBackColor As Color
    Private cHeaderColor As Color
    Private cTextColor As Color = Color.Black
    Private cTitleColor As Color = Color.Black
    Private nTime As Integer = 0
    ''' <summary>
    ''' WithEvents ties the MouseHover and MouseLeave handlers below to whatever control is stored
    ''' here; assigning a new control moves the handlers to it.
    ''' </summary>
    Private WithEvents _ParentControl As Control
    Private bVisible As Boolean = False
    Private _Title, _Text As String
    Private _Direction As eMoveDirection = eMoveDirection.BottomRight
    Private _Icon As eIconDisplay = eIconDisplay.People
    Private _TextAlign As ContentAlignment
    Private thClose As Thread
    Private thShow As Thread
    ''' <summary>
    ''' bAnimating is true while a slide runs; a close asked for then only sets bClosePending, which
    ''' is acted on once the slide-in ends.
    ''' </summary>
    Private bAnimating As Boolean = False
    Private bClosePending As Boolean = False
    ''' <summary>
    ''' Set by the click handlers and read by pMeClose to decide whether ClickNotify is raised;
    ''' nothing here resets it.
    ''' </summary>
    Public Click As Boolean = False

    Public Event ClickNotify As EventHandler

    Public Property TextAlign() As ContentAlignment
        Get
            Return _TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            _TextAlign = Value
            lblText.TextAlign = Value
        End Set
    End Property
    Public Property TitleColor() As Color
        Get
            Return cTitleColor
        End Get
        Set(ByVal Value As Color)
            cTitleColor = Value
            lblTitle.ForeColor = Value
        End Set
    End Property
    Public Property TextColor() As Color
        Get
            Return cTextColor
        End Get
        Set(ByVal Value As Color)
            cTextColor = Value
            lblText.ForeColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Overridden to color the body panel rather than the form itself, and to return the stored
    ''' color.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return cBackColor
        End Get
        Set(ByVal Value As Color)
            cBackColor = Value
            paBody.BackColor = Value
        End Set
    End Property
    Public Property HeaderColor() As Color
        Get
            Return cHeaderColor
        End Get
        Set(ByVal Value As Color)
            cHeaderColor = Value
            paTop.BackColor = Value
        End Set
    End Property
    Public Property IconDisplay() As eIconDisplay
        Get
            Return _Icon
        End Get
        Set(ByVal Value As eIconDisplay)
            _Icon = Value
            AssigIcon(Value)
        End Set
    End Property
    Public Property ParentControl() As Control
        Get
            Return _ParentControl
        End Get
        Set(ByVal Value As Control)
            _ParentControl = Value
        End Set
    End Property
    Public Property DisplayTime() As Integer
        Get
            Return nTime
        End Get
        Set(ByVal Value As Integer)
            nTime = Value
            ' Seconds become timer milliseconds, so 5 gives 5000; zero or less leaves the interval
            ' unchanged, and pShow then does not start the timer at all.
            If Value > 0 Then Timer.Interval = Value * 1000
        End Set
    End Property
    Public Property MoveDirection() As eMoveDirection
        Get
            Return _Direction
        End Get
        Set(ByVal Value As eMoveDirection)
            _Direction = Value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
            lblTitle.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Only the stored value and the body label change; the form's own caption is not set.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
            lblText.Text = Value
        End Set
    End Property
    Public ReadOnly Property Showing() As Boolean
        Get
            Return bVisible
        End Get
    End Property
    Public Shadows Sub Hide()
        ' Any error raised during the close-out is ignored, and execution carries on with the next
        ' statement.
        On Error Resume Next
        MeClose(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Binds the popup to a control so that hovering it shows the popup and leaving it closes it;
    ''' nothing is shown here.
    ''' </summary>
    Public Sub AssignToControl(ByRef ParentControl As Control, ByVal sTitle As String, ByVal sText As String)
        _ParentControl = ParentControl
        Title = sTitle
        Text = sText
    End Sub
    Public Sub AssignToControl(ByRef ParentControl As Control, ByVal sTitle As String, ByVal sText As String, ByVal Seconds As Integer)
        DisplayTime = Seconds
        _ParentControl = ParentControl
        Title = sTitle
        Text = sText
    End Sub
    Public Overloads Sub Show(ByVal sTitle As String, ByVal sText As String, ByVal Seconds As Integer)
        DisplayTime = Seconds
        Title = sTitle
        Text = sText
        Show()
    End Sub
    Public Overloads Sub Show(ByVal sTitle As String, ByVal sText As String)
        Title = sTitle
        Text = sText
        Show()
    End Sub
    Public Overloads Sub Show()
        pShow()
    End Sub
    Private Sub pShow()
        ' Acts as a toggle: calling Show while the popup is already visible closes it instead of
        ' starting a second slide.
        If bVisible = False Then bVisible = True Else Hide() : Exit Sub

        Dim i As Integer

        Me.Visible = True
        bAnimating = True
        ' The top corners only set Left here and then fall through to the shared slide-down loop
        ' after the If block; every other direction jumps straight to the timer label.
        If _Direction = eMoveDirection.TopRight Then
            'TopRight
            Me.Left = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)
        ElseIf _Direction = eMoveDirection.TopLeft Then
            'TopLeft
            Me.Left = 10
        ElseIf _Direction = eMoveDirection.BottomRight Then
            'BottomRight
            Me.Left = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)
            ' Slides up from below the screen in 5-pixel steps. On a 1080-pixel screen Top runs
            ' 1208, 1203 ... 943, which is 54 frames, and stops one pixel short of the target 942
            ' because the next step would pass it.
            For i = Screen.PrimaryScreen.Bounds.Height + Me.Height To Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10) Step -5
                Me.Top = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.BottomLeft Then
            Me.Left = 10
            For i = Screen.PrimaryScreen.Bounds.Height + Me.Height To Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10) Step -5
                Me.Top = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.LeftTop Then
            'LeftTop
            Me.Top = 10
            ' Slides in from the left edge: Left runs from -264 up to 6, the last 5-pixel step
            ' that does not pass 10.
            For i = -Me.Width To 10 Step 5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.LeftBottom Then
            'LeftBottom
            Me.Top = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10)
            For i = -Me.Width To 10 Step 5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.RightTop Then
            'righttop
            Me.Top = 10
            ' Slides in from the right edge, mirroring the bottom-corner loop but moving Left
            ' instead of Top.
            For i = Screen.PrimaryScreen.Bounds.Width + Me.Width To (Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)) Step -5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.RightBottom Then
            'rightbottom
            Me.Top = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10)
            For i = Screen.PrimaryScreen.Bounds.Width + Me.Width To (Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)) Step -5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
            GoTo timer
        ElseIf _Direction = eMoveDirection.NotMove Then
            ' Shown at once at the bottom right corner, without sliding.
            Me.Left = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10)
            Me.Top = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10)
            GoTo timer
        Else
            ' An unrecognized direction leaves the form where the constructor parked it and ends
            ' without starting the timer.
            bAnimating = False
            If bClosePending Then pMeClose()
            Exit Sub
        End If

        ' Shared slide-down for the two top corners: Top goes -128, -123 ... 7.
        For i = -Me.Height To 10 Step 5
            Me.Top = i
            RefreshMe()
            Thread.Sleep(10)
        Next

    timer:
        bAnimating = False
        ' A close requested during the slide runs now, and the timer is not started.
        If bClosePending Then pMeClose() : Exit Sub
        If DisplayTime > 0 Then Timer.Enabled = True
    End Sub

    Private Sub paBody_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles paBody.Click
        ' All four click handlers mark the close as caused by a click before closing, so that
        ' pMeClose raises ClickNotify.
        Click = True
        MeClose(sender, e)
    End Sub

    Private Sub lblText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblText.Click
        Click = True
        MeClose(sender, e)
    End Sub

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        Click = True
        MeClose(sender, e)
    End Sub

    Private Sub picImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picImg.Click
        Click = True
        MeClose(sender, e)
    End Sub

    ''' <summary>
    ''' Repaints each part and pumps the message queue between frames. This keeps the form drawn
    ''' during the Thread.Sleep loops, and it is also how clicks, ticks and hover events reach
    ''' MeClose while an animation is running.
    ''' </summary>
    Private Sub RefreshMe()
        Me.Refresh() : Application.DoEvents()
        lblText.Refresh() : Application.DoEvents()
        lblTitle.Refresh() : Application.DoEvents()
        picImg.Refresh() : Application.DoEvents()
    End Sub

    Private Sub MeClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Defers the close while a slide is in progress, because those events arrive re-entrantly
        ' through DoEvents.
        If bAnimating Then bClosePending = True : Exit Sub
        pMeClose()
    End Sub
    Private Sub pMeClose()
        Dim i As Integer
        ' Stops the timer first so that no further tick re-enters while the slide-out runs.
        Timer.Enabled = False
        ' Stays true for the rest of the form's life, so any later MeClose only sets
        ' bClosePending.
        bAnimating = True
        If Click Then RaiseEvent ClickNotify(Me, EventArgs.Empty)

        ' Slides back out the way it came, for example bottom corners move from screen height
        ' minus 138 down past screen height plus 128 in 5-pixel steps. NotMove and unknown
        ' directions have no branch and are disposed in place.
        If _Direction = eMoveDirection.TopRight OrElse _Direction = eMoveDirection.TopLeft Then
            'all top values
            For i = 10 To -Me.Height + -2 Step -5
                Me.Top = i
                RefreshMe()
                Thread.Sleep(10)
            Next
        ElseIf _Direction = eMoveDirection.BottomRight OrElse _Direction = eMoveDirection.BottomLeft Then
            'all bottom values
            For i = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 10) To Screen.PrimaryScreen.Bounds.Height + Me.Height + 2 Step 5
                Me.Top = i
                RefreshMe()
                Thread.Sleep(10)
            Next
        ElseIf _Direction = eMoveDirection.LeftBottom OrElse _Direction = eMoveDirection.LeftTop Then
            For i = 10 To -Me.Width + -2 Step -5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
        ElseIf _Direction = eMoveDirection.RightTop OrElse _Direction = eMoveDirection.RightBottom Then
            'all right values
            For i = Screen.PrimaryScreen.Bounds.Width - (Me.Width + 10) To Screen.PrimaryScreen.Bounds.Width + Me.Width + 2 Step 5
                Me.Left = i
                RefreshMe()
                Thread.Sleep(10)
            Next
        End If
        ' Clearing the control reference also detaches the hover and leave handlers before the
        ' form is disposed.
        _ParentControl = Nothing
        Me.Dispose(True)
        bVisible = False
    End Sub

    ''' <summary>
    ''' Leaving the assigned control closes and disposes the popup if it is showing, not just hides it.
    ''' </summary>
    Private Sub _ParentControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ParentControl.MouseLeave
        If bVisible Then Hide()
    End Sub
    Private Sub _ParentControl_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ParentControl.MouseHover
        ' Hovering calls Show, which toggles, so a hover while the popup is visible closes it.
        Show()
    End Sub
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Timer-driven closes leave Click untouched, so ClickNotify is raised only if a click set
        ' it earlier.
        MeClose(sender, e)
    End Sub

    Private Sub AssigIcon(ByVal Icon As eIconDisplay)
        ' Information is the fallback for a value from 100 to 108 that matches no case below.
        Dim ico As System.Drawing.Icon = System.Drawing.SystemIcons.Information

        ' NoIcon leaves the popup without a picture.
        picImg.Visible = (Icon <> eIconDisplay.NoIcon)
        If Icon = eIconDisplay.NoIcon Then Return
        ' Values 100 through 108 pick a system icon drawn at its own size. Any other value is used
        ' as an index into ImageList and stretched into a 43 by 35 box.
        If CInt(Icon) >= 100 AndAlso CInt(Icon) <= 108 Then
            Select Case Icon
                Case eIconDisplay.SystemApplication : ico = SystemIcons.Application
                Case eIconDisplay.SystemAsterisk : ico = SystemIcons.Asterisk
                Case eIconDisplay.SystemError : ico = SystemIcons.Error
                Case eIconDisplay.SystemExclamation : ico = SystemIcons.Exclamation
                Case eIconDisplay.SystemHand : ico = SystemIcons.Hand
                Case eIconDisplay.SystemInformation : ico = SystemIcons.Information
                Case eIconDisplay.SystemQuestion : ico = SystemIcons.Question
                Case eIconDisplay.SystemWarning : ico = SystemIcons.Warning
                Case eIconDisplay.SystemWinLogo : ico = SystemIcons.WinLogo
            End Select
            picImg.SizeMode = PictureBoxSizeMode.AutoSize
            picImg.Image = ico.ToBitmap
        Else
            picImg.Width = 43
            picImg.Height = 35
            picImg.SizeMode = PictureBoxSizeMode.StretchImage
            picImg.Image = ImageList.Images(CInt(Icon))
        End If
        picImg.Refresh()
    End Sub

End Class
