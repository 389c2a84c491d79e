' Builds HTML reports as an ordered list of string fragments and returns the path of a temporary
' .html file written from them, or Nothing on failure. dormevanTableReport turns the visible
' columns and rows of a list view into a table. dormevanAssigmentReport emits one image tag per
' path. Both follow the same order: start the fragments, append the body, close them, then call
' WriteHtml. WriteHtml copies the named support files beside the HTML, joins the fragments and
' runs FixHTML to replace characters with entities. Errors inside the class steps are stored in
' _Error instead of being thrown.
Imports System.IO
Public Class dormevanTableReport
    ''' <summary>
    ''' Fragments in output order. InitHtmlReport replaces the collection, so every CreateReport
    ''' call starts from an empty report.
    ''' </summary>
    Private colHtml As New Specialized.StringCollection
    Private _Error As Exception
    ''' <summary>
    ''' The relative table.css link resolves because CreateReport asks WriteHtml to place table.css
    ''' in the same folder as the generated file.
    ''' </summary>
    Private sHtmlBegin As String = " <html><head>" & _
                                                    vbTab & _
                                                    "<link rel=Stylesheet href=table.css></head><body>" & _
                                                    vbTab & _
                                                    "<!--BODY-->   <center>"
    Private sHtmlEnd As String = "  </center></body></html>"

    Private sTableBegin As String = " <table id='mytable' cellspacing='0'> "
    Private sTableEnd As String = " </table> "
    ''' <summary>
    ''' The !TITULO!, !COL_ABR!, !COL! and !DATA! markers in these templates are replaced each time
    ''' a fragment is added.
    ''' </summary>
    Private sTitle As String = " <caption>!TITULO!</caption> "

    Private sColBegin As String = " <tr> "
    Private sColEnd As String = " </tr> "
    Private sHeader As String = " <th scope='col' abbr='!COL_ABR!'>!COL!</th> "
    Private sData As String = " <td>!DATA!</td> "
    Private Function InitHtmlReport()
        Try
            colHtml = New Specialized.StringCollection
            colHtml.Add(sHtmlBegin)
            colHtml.Add(sTableBegin)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function
    Private Sub AddTitle(ByVal Title As String)
        Dim Txt As String
        Txt = sTitle
        Try
            Txt = Txt.Replace("!TITULO!", Title)
            colHtml.Add(Txt)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddColumnIni()
        Dim Txt As String = sColBegin
        Try
            colHtml.Add(Txt)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddColumnEnd()
        Dim Txt As String = sColEnd
        Try
            colHtml.Add(Txt)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddColumnName(ByVal sColumn As String)
        Dim Txt As String
        Txt = sHeader
        Try
            ' The abbr attribute takes the first three characters of the header text, so "Nombre"
            ' gives "Nom", while a shorter text such as "Id" is kept whole.
            Txt = Txt.Replace("!COL_ABR!", Mid(sColumn, 1, 3))
            Txt = Txt.Replace("!COL!", sColumn)
            colHtml.Add(Txt)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddColumnData(ByVal sData As String)
        Dim Txt As String
        Txt = Me.sData
        Try
            ' In VB an empty string also equals Nothing, so empty cells get &nbsp; too.
            If sData = Nothing Then sData = "&nbsp;"

            Txt = Txt.Replace("!DATA!", sData)
            colHtml.Add(Txt)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub

    Private Sub FinishHtmlReport()
        Try
            colHtml.Add(sTableEnd)
            colHtml.Add(sHtmlEnd)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    ''' <summary>
    ''' The call order matters: the opening fragments must exist before the title and rows, and the
    ''' closing tags must be added before WriteHtml joins everything. On an exception the function
    ''' returns Nothing and the exception is kept in _Error.
    ''' </summary>
    Public Function CreateReport(ByVal Title As String, ByVal LView As melteLix.dormevanListView) As String
        Try
            Call InitWait()
            Call Wait("Generando encabezados", eWaitType.eClock)
            Call InitHtmlReport()

            Call AddTitle(Title)
            Call Wait("Configurando el listado", eWaitType.eClock)
            Call ParseListView(LView)
            Call Wait("Finalizando reporte", eWaitType.eClock)

            Call FinishHtmlReport()
            Call Wait("Guardando temporalmente el reporte", eWaitType.eClock)
            ' A VB Collection is 1-based, which matches the 1 To Count loop in WriteHtml. Each
            ' name here is also used as the file name next to the HTML.
            Dim col As New Collection
            Call col.Add("table.css")
            Call col.Add("bg_header.jpg")
            Dim iFile As String = WriteHtml(colHtml, col)

            Call CloseWait()
            Return iFile
        Catch ex As Exception
            _Error = ex
        End Try
    End Function
    ''' <summary>
    ''' Produces one header row, then one row per item. Zero-width columns are skipped in both, so
    ''' hidden columns never appear.
    ''' </summary>
    Private Sub ParseListView(ByVal LView As melteLix.dormevanListView)
        Try
            Dim iCol As Integer
            Dim iColData As Integer

            iCol = 0
            AddColumnIni()
            For Each CH As Windows.Forms.ColumnHeader In LView.Columns
                If CH.Width > 0 Then
                    ' Angle brackets are stripped because FixHTML does not escape them, and header
                    ' text containing them could otherwise read as tags.
                    AddColumnName(CH.Text.Replace("<", "").Replace(">", ""))
                End If
                ReleaseMemmory()
            Next
            AddColumnEnd()
            For Each lvi As Windows.Forms.ListViewItem In LView.Items
                iColData = 0
                AddColumnIni()
                For Each CH As Windows.Forms.ColumnHeader In LView.Columns
                    If CH.Width > 0 Then
                        ' A cell is written only when the item has a subitem for that column
                        ' index. With 3 visible columns and an item holding 2 subitems, that row
                        ' gets 2 td cells.
                        If lvi.SubItems.Count > CH.Index Then
                            AddColumnData(lvi.SubItems(CH.Index).Text)
                        End If
                    End If
                    iColData += 1
                    ReleaseMemmory()
                Next
                AddColumnEnd()
            Next
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
End Class
Public Class dormevanAssigmentReport
    Private colHtml As New Specialized.StringCollection
    Private _Error As Exception
    Private sHtmlBegin As String = " <html><body>" & _
                                                    vbTab & _
                                                    "<!--BODY-->"
    Private sHtmlEnd As String = "</body></html>"

    Private sImage As String = " <IMG SRC='#IMAGE#' /> "

    Private Function InitHtmlReport()
        Try
            colHtml = New Specialized.StringCollection
            colHtml.Add(sHtmlBegin)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function

    Private Sub FinishHtmlReport()
        Try
            colHtml.Add(sHtmlEnd)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Public Function CreateReport(ByVal ImageCollection As Collection) As String
        Try
            Call InitWait()
            Call Wait("Generando encabezados", eWaitType.eClock)
            Call InitHtmlReport()

            For Each strImage As String In ImageCollection
                colHtml.Add(sImage.Replace("#IMAGE#", "file://" & strImage))
                ReleaseMemmory()
            Next

            Call Wait("Finalizando reporte", eWaitType.eClock)

            Call FinishHtmlReport()
            Call Wait("Guardando temporalmente el reporte", eWaitType.eClock)
            ' An empty collection is passed, so no support files are copied for image reports.
            Dim iFile As String = WriteHtml(colHtml, New Collection)
            Call CloseWait()
            Return iFile
        Catch ex As Exception
            _Error = ex
        End Try
    End Function
End Class
Public Module ReportMod
    ''' <summary>
    ''' The optional ColSpan is only forwarded to FixHTML, which uses it to fill !COLSPAN! markers.
    ''' </summary>
    Function WriteHtml(ByVal HTML As Specialized.StringCollection, ByVal Files As Collection, Optional ByVal ColSpan As String = Nothing) As String
        Try
            Dim fHtml As String = Path.GetTempFileName
            Dim sTmpHtml As String
            sTmpHtml = Nothing
            ' Only the name changes, for example tmp1A2B.tmp becomes tmp1A2B.html. The empty .tmp
            ' file created by GetTempFileName is deleted first.
            File.Delete(fHtml)
            fHtml = fHtml.Replace(Path.GetFileName(fHtml), Path.GetFileNameWithoutExtension(fHtml) & ".html")
            ' Each item serves both as the name handed to SaveToDisk and as the target file name
            ' in the temp folder.
            For I As Integer = 1 To Files.Count
                Call SaveToDisk(Files.Item(I), Path.Combine(Path.GetDirectoryName(fHtml), Files.Item(I)))
            Next
            For I As Integer = 0 To HTML.Count - 1
                ' Fragments are joined with vbLf and echoed to the console, but FixHTML later
                ' strips every vbLf, so the written file is a single line.
                sTmpHtml &= HTML.Item(I) & vbLf
                Console.WriteLine(HTML.Item(I))
            Next

            ' FixHTML takes the string ByRef and rewrites sTmpHtml in place.
            Call FixHTML(sTmpHtml, ColSpan)

            ' WriteFile's Boolean result decides whether the caller gets the path or Nothing.
            If WriteFile(fHtml, sTmpHtml) Then
                Return fHtml
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Sub FixHTML(ByRef HTML As String, Optional ByVal ColSpan As String = Nothing)
        Try
            ' Tabs become spaces and double quotes become single quotes, which fits the
            ' single-quoted attributes in the templates.
            HTML = HTML.Replace(vbTab, " ")
            HTML = HTML.Replace(Chr(34), "'")

            'Caracteres extraños
            HTML = HTML.Replace(vbLf, "")
            HTML = HTML.Replace(vbCr, "")
            HTML = HTML.Replace(Chr(145), "'")
            HTML = HTML.Replace(Chr(146), "'")
            HTML = HTML.Replace(Chr(147), "'")
            HTML = HTML.Replace(Chr(148), "'")
            HTML = HTML.Replace("`", "'")
            HTML = HTML.Replace(Chr(132), "'")
            HTML = HTML.Replace(Chr(176), "'")
            ' Chr(160) becomes an ordinary space, so it also takes part in the double-space
            ' collapse below.
            HTML = HTML.Replace(Chr(160), " ")
            ' Must stay before the hyphen escape further down, which then turns this hyphen into
            ' &#45;.
            HTML = HTML.Replace(Chr(150), "-")

            ' Replace works in one non-overlapping pass, so four spaces become two rather than
            ' one.
            HTML = HTML.Replace("  ", " ")

            ' These markers are deleted outright. They are not produced by the templates in this
            ' file.
            HTML = HTML.Replace("!ENC!", "")
            HTML = HTML.Replace("!AO!", "")
            HTML = HTML.Replace("!MC!", "")

            ' Accented letters become named entities from here down. The replacements run over the
            ' whole string, markup included, not only the cell text.
            HTML = HTML.Replace("á", "&aacute;")
            HTML = HTML.Replace("é", "&eacute;")
            HTML = HTML.Replace("í", "&iacute;")
            HTML = HTML.Replace("ó", "&oacute;")
            HTML = HTML.Replace("ú", "&uacute;")
            HTML = HTML.Replace("Á", "&Aacute;")
            HTML = HTML.Replace("É", "&Eacute;")
            HTML = HTML.Replace("Í", "&Iacute;")
            HTML = HTML.Replace("Ó", "&Oacute;")
            HTML = HTML.Replace("Ú", "&Uacute;")
            HTML = HTML.Replace("ü", "&uuml;")
            HTML = HTML.Replace("Ü", "&Uuml;")
            HTML = HTML.Replace("ñ", "&ntilde;")
            HTML = HTML.Replace("Ñ", "&Ntilde;")
            HTML = HTML.Replace("¿", "&#191;")
            HTML = HTML.Replace("?", "&#63;")
            HTML = HTML.Replace("¡", "&#161;")
            HTML = HTML.Replace("(", "&#40;")
            HTML = HTML.Replace(")", "&#41;")
            HTML = HTML.Replace(",", "&#44;")
            HTML = HTML.Replace("-", "&#45;")
            HTML = HTML.Replace("ª", "&ordf;")
            HTML = HTML.Replace("°", "&deg;")

            ' In VB an empty string also equals Nothing, so an empty ColSpan leaves any !COLSPAN!
            ' marker in place.
            If ColSpan <> Nothing Then
                HTML = HTML.Replace("!COLSPAN!", ColSpan)
            End If
        Catch ex As Exception
            ' On an exception the message is shown, and HTML keeps whatever replacements were
            ' finished before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub
End Module
