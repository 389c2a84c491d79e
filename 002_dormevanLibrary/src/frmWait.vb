''' <summary>
''' Shows a small waiting window whose picture and message the caller sets through WaitType and
''' Message. WaitType chooses which of three pictures is visible. In eIni mode, clicking the
''' picture, the message label or the panel closes the window through CloseWait.
''' ShowMessageForAWhile instead shows a message, blocks the calling thread for a given time and
''' then disposes the form.
''' </summary>
Public Class frmWait
    Private _WaitType As eWaitType = eWaitType.eClock
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property WaitType() As eWaitType
        Get
            Return _WaitType
        End Get
        Set(ByVal value As eWaitType)
            _WaitType = value
            ' ePrint and eClock each show their matching picture; any other value shows picIni and
            ' switches the message font to bold Arial 10.
            If _WaitType = eWaitType.ePrint Then
                Me.paInfo.BackgroundImage = Nothing
                Me.picClock.Visible = False
                Me.picIni.Visible = False
                Me.picPrint.Visible = True
            ElseIf _WaitType = eWaitType.eClock Then
                Me.paInfo.BackgroundImage = Nothing
                Me.picClock.Visible = True
                Me.picIni.Visible = False
                Me.picPrint.Visible = False
            Else
                Me.picIni.Visible = True
                Me.picClock.Visible = False
                Me.picPrint.Visible = False
                Me.lblMessage.Font = New Font("ARIAL", 10, FontStyle.Bold)
                Application.DoEvents()
            End If
            paInfo.Refresh()
        End Set
    End Property
    Private _Message As String
    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
            ' In Visual Basic a string compared with Nothing counts as empty, so a null, empty or
            ' whitespace-only message is replaced by the default text.
            If _Message Is Nothing OrElse _Message.Trim = Nothing Then _Message = "un momento, por favor"
            Me.lblMessage.Text = TextFormat(_Message)
            Me.lblMessage.Refresh()
        End Set
    End Property
    Private Sub frmWait_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Application.DoEvents()
        ' Alternating DoEvents and Refresh lets pending messages be processed, so the form and its
        ' wait cursor are painted before the caller goes on with its work.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()
        Me.Refresh()

    End Sub
    Public Function ShowMessageForAWhile(ByVal Message As String, ByVal MilliSeconds As Long) As Object
        picClock.Visible = False
        picPrint.Visible = False
        Me.lblMessage.Text = Message
        Me.lblMessage.Left = 8
        Me.lblMessage.Width = 216
        Me.Show()
        Me.lblMessage.Refresh()
        Me.Refresh()
        Application.DoEvents()
        System.Threading.Thread.Sleep(1)
        ' The pause blocks the UI thread, and MilliSeconds must fit in an Integer or CInt throws
        ' an OverflowException.
        System.Threading.Thread.Sleep(CInt(MilliSeconds))
        Me.Dispose()
    End Function
    Private Sub picIni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picIni.Click
        ' A click closes the window only in eIni mode.
        If _WaitType = eWaitType.eIni Then CloseWait()
    End Sub
    Private Sub lblMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMessage.Click
        If _WaitType = eWaitType.eIni Then CloseWait()
    End Sub
    Private Sub paInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles paInfo.Click
        If _WaitType = eWaitType.eIni Then CloseWait()
    End Sub
End Class
