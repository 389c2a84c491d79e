''' <summary>
''' Dialog that collects find and replace options for a caller. Each button stores the dialog's
''' result in the public fields and hides the form rather than closing it, so the caller can read
''' those fields after the dialog returns and show the same instance again.
''' </summary>
Public Class frmFind

    Public sFindText As String, sReplaceText As String
    Public bMachCase As Boolean = False, bWholeWord As Boolean = False, bReplaceAll As Boolean = False

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click
        bReplaceAll = True
        FindClose()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        bReplaceAll = False
        FindClose()
    End Sub
    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Cancel blanks both texts so the caller sees nothing to search for, but still saves the
    ''' checkbox states.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        sFindText = ""
        sReplaceText = ""
        bMachCase = MatchCase.Checked
        bWholeWord = WholeWord.Checked
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Shared by both replace buttons; bReplaceAll must already be set by the button before this
    ''' runs.
    ''' </summary>
    Private Sub FindClose()
        sFindText = FindTextBox.Text
        sReplaceText = ReplaceTextBox.Text
        bMachCase = MatchCase.Checked
        bWholeWord = WholeWord.Checked
        Me.Hide()
    End Sub
End Class
