' Builds an Excel worksheet from a programme XML element through late-bound Excel automation, with
' a wait dialog showing progress. The base structure is created once, then repeated once for each
' extra child week, and each week is then filled in a second pass. Both passes walk down from
' nInitRow. The sheet is held in the module-level objHojaExcel, which the helper calls use. When
' bPrint is set, the sheet is printed and Excel is closed.
Imports dormevan.Controls
Partial Public Module modFunction

    Public Sub VerPrograma(ByVal xmlPrograma As System.Xml.XmlElement, Optional ByVal bPrint As Boolean = False)
        ChangeForOfficeVersion(True)
        Dim objWorkApp As Object

        InitWait()

        Dim oE As Object
        Try
            objWorkApp = CreateObject("Excel.Application")
            Dim r, fin As Integer
            Dim xmlSemana As System.Xml.XmlElement
            oE = objWorkApp.Workbooks.Add()
            objHojaExcel = oE.Worksheets(1)

            objWorkApp.ActiveWindow.DisplayGridlines = False
            objWorkApp.Visible = True

            Wait("Creando Estructura base", eWaitType.ePrint)
            CreateStructure()

            objHojaExcel.Range("A1", Type.Missing).Value = xmlPrograma.GetAttribute("TITULO")

            Wait("copiando Estructura de las semanas", eWaitType.ePrint)
            r = nInitRow
            ' Runs Count-1 times, so 4 weeks give 3 copies, placed nTotalRows apart starting at
            ' nInitRow.
            For fin = 2 To xmlPrograma.ChildNodes.Count
                CopyWeek(r)
                r += nTotalRows
            Next

            ' Reset so the filling pass starts at the same first row as the copying pass.
            r = nInitRow
            Wait("incluyendo datos de la escuela", eWaitType.ePrint)
            For Each xmlSemana In xmlPrograma.ChildNodes
                AddWeek(r, xmlSemana, CType(xmlSemana.GetAttribute("VISITA"), Boolean))
                FixRanges(r, CType(xmlSemana.GetAttribute("VISITA"), Boolean), CType(xmlSemana.GetAttribute("REPASO"), Boolean))
                ' Visit or review weeks advance 5 rows less than a normal week. A missing or
                ' non-boolean attribute makes CType throw, which is caught below.
                If CType(xmlSemana.GetAttribute("VISITA"), Boolean) = True Then
                    r += nTotalRows - 5
                Else
                    If CType(xmlSemana.GetAttribute("REPASO"), Boolean) = True Then
                        r += nTotalRows - 5
                    Else
                        r += nTotalRows
                    End If
                End If
            Next

            objHojaExcel.Name = xmlPrograma.GetAttribute("NOMBRE_EXCEL")
            objWorkApp.Visible = True
            ' Without printing, Excel stays open and visible for the user.
            If bPrint Then
                objHojaExcel.PrintOut()
                objWorkApp.ActiveWorkbook.Close(False)
                objWorkApp.Quit()
                objHojaExcel = Nothing
                oE = Nothing
            End If
            objWorkApp = Nothing

            CloseWait()
        Catch ex As Exception
            CloseWait()
            MessageBox.Show(ex.Message)
            objHojaExcel = Nothing
            oE = Nothing
            objWorkApp = Nothing
        Finally
            ' Runs on success and failure alike, undoing the ChangeForOfficeVersion(True) call
            ' made at the start.
            ChangeForOfficeVersion(False)
        End Try
    End Sub
    Private Function ColorToRGB(ByVal Color As System.Drawing.Color) As Integer
        ' this is needed for interop to exce
        Try
            ' Converts to the OLE colour integer that Excel interop expects; on an exception it
            ' shows a message and returns 0.
            Return System.Drawing.ColorTranslator.ToOle(Color)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

End Module 'modFunction
