''' <summary>
''' Wait window shown during long operations. WaitType picks one of three looks by setting the panel
''' colours and choosing which of the clock, print or start pictures is visible. Message stores the
''' text, puts a default in place of blank input, and shows it with each word capitalised. In eIni
''' mode a click on the panel, picture or label calls CloseWait. ShowMessageForAWhile shows a
''' message, blocks the calling thread for the given time, and then disposes the form.
''' </summary>
Public Class frmWait

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Enum eWaitType
        eClock = 1
        ePrint = 2
        eIni = 3
    End Enum

    Private _WaitType As eWaitType = eWaitType.eClock
    Public Property WaitType() As eWaitType
        Get
            Return Me._WaitType

        End Get

        Set(ByVal Value As eWaitType)
            Me._WaitType = Value
            ' eIni, and any other value, falls to the last branch, which also turns the label into
            ' white bold Arial 12. The other two branches leave the label as it is.
            If Me._WaitType = eWaitType.ePrint Then
                Me.paInfo.BackgroundImage = Nothing
                Me.paInfo.BackColor2 = Color.White
                Me.paInfo.BackColor = Color.Gray
                Me.picClock.Visible = False
                Me.picIni.Visible = False
                Me.picPrint.Visible = True
            ElseIf Me._WaitType = eWaitType.eClock Then
                Me.paInfo.BackgroundImage = Nothing
                Me.paInfo.BackColor2 = Color.White
                Me.paInfo.BackColor = Color.Gray
                Me.picClock.Visible = True
                Me.picIni.Visible = False
                Me.picPrint.Visible = False
            Else
                Me.paInfo.BackColor = Color.SteelBlue
                Me.paInfo.BackColor2 = Color.Black
                Me.picIni.Visible = True
                Me.picClock.Visible = False
                Me.picPrint.Visible = False

                Me.lblMessage.ForeColor = Color.White
                Me.lblMessage.Font = New Font("ARIAL", 12, FontStyle.Bold)
            End If
            Me.paInfo.Refresh()
        End Set
    End Property

    Private _Message As String
    Public Property Message() As String
        Get
            Return Me._Message

        End Get

        Set(ByVal Value As String)
            Me._Message = Value
            ' Nothing or text made only of spaces is replaced by the default text before
            ' formatting, so the label never shows blank.
            If Me._Message Is Nothing OrElse Me._Message.Trim = Nothing Then Me._Message = "un momento, por favor"
            Me.lblMessage.Text = TextFormat(Me._Message)
            Me.lblMessage.Refresh()
        End Set
    End Property

    '********************************************************************
    Private Sub frmWait_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Alternating DoEvents and Refresh lets the form and the wait cursor paint before the
        ' caller goes on with its blocking work.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Lowercases the text, then capitalises the first character and every character that follows a
    ''' space, so "IMPRIMIENDO texto" becomes "Imprimiendo Texto". Each replacement keeps the
    ''' length, so the loop bound stays valid. Any exception is swallowed, and the text is returned
    ''' as far as it got.
    ''' </summary>
    Private Function TextFormat(ByVal Message As String) As String
        Dim j As Integer

        Try
            Message = Message.ToLower
            Message = Mid(Message, 1, 1).ToUpper() & Mid(Message, 2, Message.Length - 1)
            For j = 2 To Message.Length
                If Mid(Message, j - 1, 1) = " " Then Message = Mid(Message, 1, j - 1) & Mid(Message, j, 1).ToUpper() & Mid(Message, j + 1, Message.Length)
            Next
        Catch ex As Exception
        End Try

        Return Message
    End Function

    ''' <summary>
    ''' Runs on the calling thread. After a forced repaint, Sleep freezes the form for MilliSeconds,
    ''' and Dispose then closes it, so the instance can't be reused.
    ''' </summary>
    Public Function ShowMessageForAWhile(ByVal Message As String, ByVal MilliSeconds As Long) As Object
        Me.picClock.Visible = False
        Me.picPrint.Visible = False
        Me.lblMessage.Text = Message
        Me.lblMessage.Left = 8
        Me.lblMessage.Width = 216
        Me.Show()
        Me.lblMessage.Refresh()
        Me.Refresh()
        Application.DoEvents()
        System.Threading.Thread.Sleep(1)
        System.Threading.Thread.Sleep(MilliSeconds)
        Me.Dispose()
    End Function

    Private Sub picIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIni.Click

        ' Only the eIni mode can be dismissed by clicking; in clock and print modes, clicks are
        ' ignored.
        If Me._WaitType = eWaitType.eIni Then CloseWait()
    End Sub

    Private Sub lblMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMessage.Click

        If Me._WaitType = eWaitType.eIni Then CloseWait()
    End Sub

    Private Sub paInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paInfo.Click

        If Me._WaitType = eWaitType.eIni Then CloseWait()
    End Sub

End Class
