''' <summary>
''' Shows a report file in an embedded web browser and lets the user print-preview it, save it, open
''' it in the shell's default program, or open it in Word or Excel. The constructor stores the path
''' in sURL and navigates to it, and every button handler then works from that same stored path.
''' Word and Excel are driven through late-bound COM objects from CreateObject, so their members are
''' resolved only at run time.
''' </summary>
Public Class frmHTML

	''' <summary>
	''' Set once in the constructor and read by the browser, export and FixHTML code.
	''' </summary>
	Dim sURL As String
    ''' <summary>
    ''' Applied to all four Word page margins, which Word measures in points.
    ''' </summary>
    Dim nMargin As Integer = 1

    Sub New(ByVal Url As String)
        InitializeComponent()
        LoadIcons()
        TouchAjust(Me)
        AddSoundEvent(Me)
        ' Stored before navigating so the handlers can use the path even if navigation fails.
        sURL = Url
        WebBrowser.Navigate(Url)
    End Sub
    Private Sub LoadIcons()
        btPrint.Image = LoadImg(eImage.iPreview)
        btBrowser.Image = LoadImg(eImage.iBrowser)
        btSave.Image = LoadImg(eImage.iSave)
        btExcel.Image = LoadImg(eImage.iExcel)
        btWord.Image = LoadImg(eImage.iWord)
        btCerrar.Image = LoadImg(eImage.iClose)
    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Try
            WebBrowser.ShowPrintPreviewDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            WebBrowser.ShowSaveAsDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowser.Click
        Try
            ' The shell opens the path with whatever program is associated with it.
            Process.Start(sURL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub btURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btURL.Click
        ' Shows the stored path prefilled so it can be read or copied; nothing is changed.
        InputBox("html", "HTML", sURL)
    End Sub

    Private Sub btExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcel.Click
        ExportToExcel(sURL)
    End Sub

    Private Sub btWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWord.Click
        ExportToWord(sURL)
    End Sub
    ''' <summary>
    ''' Reads the file, turns each "&lt;/br&gt;" into a line feed, writes a copy with ".html"
    ''' appended to the original path, and returns that path, or Nothing on any failure.
    ''' </summary>
    Private Function FixHTML() As String

        Try

            Dim sHtml As String

            Dim sNewFile As String = sURL & ".html"

            Dim sBreakLine As String = vbLf
            sHtml = ReadFile(sURL)
            sHtml = sHtml.Replace("</br>", sBreakLine)
            WriteFile(sNewFile, sHtml)
            Return sNewFile
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    Public Function ExportToWord(ByVal URL As String) As Boolean
        Try
            Dim MSWord As Object = CreateObject("Word.Application", "")
            Dim instance As Object
            Application.DoEvents()
            instance = MSWord.Documents.Open(URL)


            ' Margin errors are swallowed so the document is still shown with Word's own margins.
            Try
                instance.pagesetup.leftmargin = nMargin
                instance.pagesetup.rightmargin = nMargin
                instance.pagesetup.topmargin = nMargin
                instance.pagesetup.bottommargin = nMargin
            Catch ex As Exception

            End Try


            MSWord.Visible = True

        Catch ex As Exception
            MsgBox("Ha ocurrido un error al intentar abrir el reporte en Word" & vbLf & vbLf & ex.Message)
        End Try
    End Function

    Public Function ExportToExcel(ByVal URL As String) As Boolean

        Dim App As New Object
        Dim nWb As Object
        Dim retried As Boolean = False

        Wait(100)
        Application.DoEvents()
        ' Paired with a False call on both the failure exit and the success path below.
        ChangeForOfficeVersion(True)
        Retry:
        Try
            App = CreateObject("Excel.Application", "")
            nWb = App.Workbooks.Open(URL)
        Catch ex As Exception
            ' The first failure jumps back to Retry once; a second failure reports it and exits,
            ' which returns False.
            If Not retried Then
                retried = True
                GoTo Retry
            Else
                MsgBox("Ha ocurrido un error al intentar abrir el reporte en Excel" & vbLf & vbLf & ex.Message)
                ChangeForOfficeVersion(False)
                Exit Function
            End If
        End Try

        Try

            ChangeForOfficeVersion(False)
            Application.DoEvents()
            App.Visible = True

            ' True only after Excel has opened the workbook and been made visible.
            Return True
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al intentar abrir el reporte en Excel" & vbLf & vbLf & ex.Message & vbLf & vbLf & "Por favor, revise si en la configuración se ha indicado correctamente el idioma del Office.")

            Return False
        End Try

    End Function

End Class
