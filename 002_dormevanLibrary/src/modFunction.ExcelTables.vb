' Exports tabular data to a new Excel workbook through late-bound COM automation. The data comes
' either from an XML element or from a set of ListViews, with each ListView written to its own
' worksheet. In the XML case, the element's attributes hold the title, sheet name and headers, and
' its child elements hold the rows. Both exports wrap their Excel work between
' ChangeForOfficeVersion() and ChangeForOfficeVersion(False), restoring the thread cultures in
' Finally. They write through the shared objHojaExcel field, report progress through the wait
' window, and on failure quit Excel only if it was never shown.
Imports System.Threading
Imports System.Globalization

Partial Public Module modFunction

#Region "Declaraciones partial"
    ''' <summary>
    ''' Holds the UI culture saved by ChangeForOfficeVersion alongside cul, so the restoring call
    ''' can put both back.
    ''' </summary>
    Private culUI As CultureInfo
#End Region

#Region "Manejo de exportación a excel en tablas"

    ''' <summary>
    ''' Headers come from the element's attributes and values from each child's attributes, both in
    ''' document order and matched by position, not name, so every row must list its attributes in
    ''' header order; ID is skipped in both.
    ''' </summary>
    Public Sub VerTabla(ByVal xmlDatos As System.Xml.XmlElement, Optional ByVal bPrint As Boolean = False)
        ChangeForOfficeVersion()
        Dim xlapp As Object
        InitWait()
        Dim nChar As Integer
        Dim nRow As Integer
        Dim objRango As Object
        Dim objExcel As Object
        Try
            xlapp = CreateObject("Excel.Application")
            objExcel = xlapp.Workbooks.Add
            objHojaExcel = objExcel.Worksheets(1)

            Wait("Creando Estructura base", eWaitType.ePrint)
            objRango = objHojaExcel.Range("C1", Type.Missing)
            objRango.Value = xmlDatos.GetAttribute("TITULO")
            objRango.Font.Size = 15
            objRango.Font.Bold = True
            objRango.Font.ColorIndex = TitleColor

            nRow = 3
            nChar = Asc("A")
            Wait("cargando encabezados", eWaitType.ePrint)
            ' Headers fill row 3 from column A, one letter per kept attribute: with attributes
            ' TITULO, COD, DESC, A3 gets COD's value and B3 gets DESC's value.
            For Each xmlAttr As System.Xml.XmlAttribute In xmlDatos.Attributes
                If xmlAttr.Name <> "TITULO" AndAlso xmlAttr.Name <> "NOMBRE_EXCEL" AndAlso xmlAttr.Name <> "ID" Then
                    objRango = objHojaExcel.Range(Chr(nChar) + (nRow).ToString, Type.Missing)
                    objRango.Value = xmlAttr.Value
                    objRango.Font.Size = "10"
                    objRango.Font.Bold = True

                    objRango.Columns.AutoFit()
                    nChar += 1
                End If
            Next
            Wait("incluyendo valores", eWaitType.ePrint)
            nRow = 3
            ' Each child node is cast to XmlElement, so a non-element child such as a comment
            ' throws and lands in the Catch; data rows start at 4, right under the headers.
            For Each xmlRow As System.Xml.XmlElement In xmlDatos.ChildNodes
                nRow += 1
                nChar = Asc("A")
                For Each xmlAttr As System.Xml.XmlAttribute In xmlRow.Attributes
                    If xmlAttr.Name <> "ID" Then
                        objRango = objHojaExcel.Range(Chr(nChar) + (nRow).ToString, Type.Missing)
                        objRango.Value = xmlAttr.Value
                        nChar += 1
                    End If
                Next
            Next
            Wait("dando formato a la tabla", eWaitType.ePrint)
            ' AutoFormat on the single cell A3 formats the contiguous block around it; blank row 2
            ' keeps the title in C1 out of that block.
            objRango = objHojaExcel.Range("A3")
            objRango.AutoFormat(10)
            ' nChar is left by the last loop that ran: one past the last row's final value, or one
            ' past the last header if there are no rows. With three values A to C, nChar is
            ' Asc("D") and nChar - 1 is C.
            objRango = objHojaExcel.Range("A3", Chr(nChar - 1) + "3")
            objRango.Font.ColorIndex = TitleColor
            ' nRow is still the last data row here, or 3 when there are no children, so the
            ' borders cover exactly the headers and rows.
            objRango = objHojaExcel.Range("A3", Chr(nChar - 1) + (nRow).ToString)
            objRango.Borders.LineStyle = 1
            objRango = objHojaExcel.Range("B3", Chr(nChar - 1) + (nRow).ToString)
            objRango.HorizontalAlignment = MiddleCenter
            objHojaExcel.Name = xmlDatos.GetAttribute("NOMBRE_EXCEL")
            ' Excel is shown before the optional preview; without bPrint it stays open for the
            ' user and only the local references are dropped.
            xlapp.Visible = True
            If bPrint Then
                objExcel.PrintPreview()
                xlapp.Quit()
                objHojaExcel = Nothing
                objExcel = Nothing
            End If
            xlapp = Nothing
            CloseWait()
        Catch ex As Exception
            CloseWait()
            ' xlapp is Nothing when CreateObject itself failed, and visible once the table was
            ' shown; in both cases nothing is quit.
            QuitHiddenExcel(xlapp)
            MessageBox.Show(ex.Message)
            objHojaExcel = Nothing
            objExcel = Nothing
            xlapp = Nothing
        Finally
            ' Runs on success and failure alike, so the cultures saved at the start are always put
            ' back.
            ChangeForOfficeVersion(False)
        End Try
    End Sub

    ''' <summary>
    ''' Titles and Names are 1-based Collections read by the page counter, so the k-th ListView uses
    ''' Titles(k) and Names(k); each needs at least as many items as lvTablas.
    ''' </summary>
    Public Sub PrintMultipleLView(ByVal lvTablas As Collection, ByVal Titles As Collection, ByVal Names As Collection, Optional ByVal bPrint As Boolean = False)
        Dim nPageCount As Integer = 1
        InitWait()
        Wait("Cargando Excel para crear listado")
        ChangeForOfficeVersion()
        Dim xlapp As Object
        Dim nRow As Integer
        Dim nChar As Integer
        Dim objRango As Object
        Dim objExcel As Object
        Try
            xlapp = CreateObject("Excel.Application")
            objExcel = xlapp.Workbooks.Add
            For Each MLvw As ListView In lvTablas

                ' Worksheets.Add with no position inserts before the active sheet, so each new
                ' sheet lands in front of the previous one, and the workbook's default sheets stay
                ' in place.
                objHojaExcel = objExcel.Worksheets.Add
                Wait("Creando Estructura base", eWaitType.ePrint)
                objRango = objHojaExcel.Range("A1", Type.Missing)
                objRango.Value = Titles(nPageCount)
                objRango.Font.Size = 15
                objRango.Font.Bold = True
                objRango.Font.ColorIndex = TitleColor

                nRow = 3
                nChar = Asc("A")
                Wait("cargando encabezados", eWaitType.ePrint)
                For Each col As ColumnHeader In MLvw.Columns
                    objRango = objHojaExcel.Range(Chr(nChar) + (nRow).ToString, Type.Missing)
                    objRango.Value = col.Text
                    objRango.Font.Size = "10"
                    objRango.Font.Bold = True

                    nChar += 1
                Next
                ' The title is merged across as many columns as the ListView has, e.g. four
                ' columns merge A1:D1.
                objRango = objHojaExcel.Range("A1:" + Chr(nChar - 1) + "1", Type.Missing)
                objRango.Merge()
                objRango.HorizontalAlignment = MiddleCenter

                Wait("incluyendo valores", eWaitType.ePrint)
                nRow = 3
                For Each lvwItem As ListViewItem In MLvw.Items
                    nRow += 1
                    nChar = Asc("A")
                    ' SubItems holds the item's own text as its first entry, so column A gets the
                    ' item text and later columns its subitems.
                    For Each lvwSubItem As ListViewItem.ListViewSubItem In lvwItem.SubItems
                        objRango = objHojaExcel.Range(Chr(nChar) + (nRow).ToString, Type.Missing)
                        objRango.Value = lvwSubItem.Text
                        nChar += 1
                    Next
                Next
                Wait("dando formato a la tabla", eWaitType.ePrint)
                objRango = objHojaExcel.Range("A3")
                objRango.AutoFormat(10)
                objRango = objHojaExcel.Range("A3", Chr(nChar - 1) + "3")
                objRango.Font.ColorIndex = TitleColor
                objRango = objHojaExcel.Range("A3", Chr(nChar - 1) + (nRow).ToString)
                objRango.Borders.LineStyle = 1
                ' Centring starts at column C here, unlike column B in VerTabla.
                objRango = objHojaExcel.Range("C3", Chr(nChar - 1) + (nRow).ToString)
                objRango.HorizontalAlignment = MiddleCenter
                objHojaExcel.Name = Names(nPageCount)
                nPageCount += 1
            Next
            xlapp.Visible = True
            If bPrint Then
                objExcel.PrintPreview()
                xlapp.Quit()
                objHojaExcel = Nothing
                objExcel = Nothing
            End If
            xlapp = Nothing
            fWait.Close()
            CloseWait()
        Catch ex As Exception
            CloseWait()
            QuitHiddenExcel(xlapp)
            MessageBox.Show(ex.Message, "PrintLView", MessageBoxButtons.OK, MessageBoxIcon.Error)
            objHojaExcel = Nothing
            objExcel = Nothing
            xlapp = Nothing
        Finally
            ChangeForOfficeVersion(False)
        End Try
    End Sub

    ''' <summary>
    ''' Quits an Excel that an export started and never showed; an Excel that no longer answers is
    ''' left alone.
    ''' </summary>
    Private Sub QuitHiddenExcel(ByVal xlapp As Object)
        Try
            If xlapp IsNot Nothing AndAlso Not xlapp.Visible Then
                ' Turning alerts off keeps Excel from asking to save the unsaved workbook while it
                ' quits.
                xlapp.DisplayAlerts = False
                xlapp.Quit()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' With bChange True it saves both thread cultures into cul and culUI and, when Tipo_Office is
    ''' etoIngles, switches both to en-US; with False it restores the saved pair. A restore relies
    ''' on an earlier save, so calls must pair as the exports do.
    ''' </summary>
    Public Sub ChangeForOfficeVersion(Optional ByVal bChange As Boolean = True)
        If bChange Then
            cul = Thread.CurrentThread.CurrentCulture
            culUI = Thread.CurrentThread.CurrentUICulture
            If Tipo_Office = eTipoOffice.etoIngles Then
                Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
                Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
            End If
        Else
            Thread.CurrentThread.CurrentCulture = cul
            Thread.CurrentThread.CurrentUICulture = culUI
        End If
        ' Processes pending window messages on every call, in both modes.
        Application.DoEvents()
    End Sub

#End Region

End Module
