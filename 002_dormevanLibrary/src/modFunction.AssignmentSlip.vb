' Fills a week's assignment sheet and prints single assignment slips. AddAsigText reads one
' assignment XML element and writes its attributes into cells of the late-bound worksheet in
' objHojaExcel, placing them by row offset from a base row and by hall column. ImprimirAsignacion
' builds a Print job from its arguments, formats the date, adds each field and prints it. It
' reports failure as False. The sheet must be assigned before AddAsigText runs, and sPrinterName
' must be set before printing.
Imports System.Xml
Imports System.Windows.Forms

Public Module modFunction

#Region "Declarations"
    ''' <summary>
    ''' Printer name that ImprimirAsignacion passes to SelectPrinter.
    ''' </summary>
    Public sPrinterName As String
    ''' <summary>
    ''' Late-bound worksheet that every Range call in AddAsigText writes to.
    ''' </summary>
    Private objHojaExcel As Object
    ''' <summary>DISCURSOS/@ID of the parts that AddAsigText places on the week's sheet.</summary>
    Private Enum esTipoAsignacion
        Visita = 1
        PresentacionPreguntas = 2
        SeaHerramientasMinisterio = 3
        NecesidadesLocales = 4
    End Enum
#End Region


#Region "AsignacionesTand"
    ''' <summary>
    ''' nRow is passed ByVal, so the offsets added here leave the caller's value unchanged. An
    ''' ID_DIS outside 1–4 matches no case and writes nothing. A missing ID_DIS or SALA makes CInt
    ''' of an empty string throw.
    ''' </summary>
    Private Sub AddAsigText(ByVal nRow As Integer, ByVal xmlAsig As Xml.XmlElement)
        Dim objRange
        Select Case CInt(xmlAsig.GetAttribute("ID_DIS"))
            Case esTipoAsignacion.Visita
                ' Base row 10 puts the student in B11 and the source in C11.
                nRow = nRow + 1
                objRange = objHojaExcel.Range("B" & nRow.ToString, Type.Missing)
                objRange.Value = xmlAsig.GetAttribute("ESTUDIANTE")

                objRange = objHojaExcel.Range("C" & nRow.ToString, Type.Missing)
                objRange.Value = xmlAsig.GetAttribute("FUENTE")
            Case esTipoAsignacion.PresentacionPreguntas
                ' Base row 10 uses row 13. SALA 1 fills B and C, and any other SALA fills F and G,
                ' while E always gets the source.
                nRow = nRow + 3
                objRange = objHojaExcel.Range("E" & nRow.ToString, Type.Missing)
                objRange.Value = xmlAsig.GetAttribute("FUENTE")
                If CInt(xmlAsig.GetAttribute("SALA")) = 1 Then
                    objRange = objHojaExcel.Range("B" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ESTUDIANTE")
                    objRange = objHojaExcel.Range("C" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ASPECTO")
                Else
                    objRange = objHojaExcel.Range("F" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ESTUDIANTE")
                    objRange = objHojaExcel.Range("G" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ASPECTO")
                End If
            Case esTipoAsignacion.SeaHerramientasMinisterio, esTipoAsignacion.NecesidadesLocales
                ' These parts take two rows each: offset 4 (rows 14–15 for base 10) or offset 6
                ' (rows 16–17).
                If CInt(xmlAsig.GetAttribute("ID_DIS")) = esTipoAsignacion.SeaHerramientasMinisterio Then
                    nRow = nRow + 4
                Else
                    nRow = nRow + 6
                End If
                ' A long title shares one cell with its source, while a short title leaves the
                ' source on the row below.
                If xmlAsig.GetAttribute("TITULO").Length > nMaxTitleLength Then
                    objRange = objHojaExcel.Range("E" & nRow.ToString, Type.Missing)
                    ' GetAttribute returns an empty string for a missing attribute, and VB treats
                    ' that as equal to Nothing. An absent FUENTE therefore adds no " (…)" suffix.
                    objRange.Value = xmlAsig.GetAttribute("TITULO") + IIf(xmlAsig.GetAttribute("FUENTE") <> Nothing, " (" & xmlAsig.GetAttribute("FUENTE") & ")", Nothing)

                    ' Merging E over both rows gives the wrapped long text the space that the
                    ' source row would otherwise use.
                    objRange = objHojaExcel.Range("E" & nRow.ToString, "E" & (nRow + 1).ToString)
                    objRange.Merge()
                    objRange.HorizontalAlignment = MiddleLeft
                    objRange.WrapText = True
                Else
                    objRange = objHojaExcel.Range("E" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("TITULO")

                    objRange = objHojaExcel.Range("E" & (nRow + 1).ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("FUENTE")
                End If

                ' The helper goes on the second row under the student, in the same column: B or F.
                If CInt(xmlAsig.GetAttribute("SALA")) = 1 Then
                    objRange = objHojaExcel.Range("B" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ESTUDIANTE")
                    objRange = objHojaExcel.Range("B" & (nRow + 1).ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("AYUDANTE")

                    objRange = objHojaExcel.Range("C" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ASPECTO")

                    objRange = objHojaExcel.Range("D" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("MARCO")
                Else
                    objRange = objHojaExcel.Range("F" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ESTUDIANTE")
                    objRange = objHojaExcel.Range("F" & (nRow + 1).ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("AYUDANTE")

                    objRange = objHojaExcel.Range("G" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("ASPECTO")

                    objRange = objHojaExcel.Range("H" & nRow.ToString, Type.Missing)
                    objRange.Value = xmlAsig.GetAttribute("MARCO")
                End If
        End Select
    End Sub
#End Region
#Region "Print Assignment"
    ''' <summary>
    ''' Returns False if the user declines the fallback printer or if any step throws, and True
    ''' after Print.
    ''' </summary>
    Public Function ImprimirAsignacion(ByVal Fecha As Date, ByVal NumAsignacion As String, ByVal Sala As Integer, ByVal NombreEstudiante As String, ByVal NombreAyudante As String, ByVal Fuente As String, ByVal Titulo As String, ByVal MarcoCircunstancias As Integer, ByVal AspectoOratoria As Integer, Optional ByVal Mensaje As String = Nothing, Optional ByVal bVisita As Boolean = False) As Boolean
        Dim prn As New Print
        If Not prn.SelectPrinter(sPrinterName, False) Then
            ' The default button is No, so pressing Enter cancels printing.
            If MessageBox.Show("No ha sido posible encontrar la impresora llamada '" + sPrinterName + "'." + ControlChars.Lf + "¿Desea utilizar la impresora por defecto para la impresión?", "Impresión", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return False
        End If
        Try
            Dim Dia As Date
            ' nFixX and nFixY shift the fixed 600 x 410 slip size.
            prn.Height = 410 + nFixY
            prn.Width = 600 + nFixX
            ' Zero or negative values leave the field blank.
            If AspectoOratoria > 0 Then prn.AddText(Print.Fields.AspectoOratoria, CStr(AspectoOratoria))
            If bVisita Then
                ' For visits, the date printed is the one NearWeekDay returns for Fecha and
                ' dSchoolVisitDay, not Fecha itself.
                Dia = NearWeekDay(Fecha, dSchoolVisitDay)
            Else
                Dia = Fecha
            End If
            ' 5 March prints as "5/3" with bNumberDate set, and otherwise as MonthName(3) followed
            ' by " 5".
            If bNumberDate Then
                prn.AddText(Print.Fields.Fecha, Dia.Day.ToString & "/" & Dia.Month.ToString)
            Else
                prn.AddText(Print.Fields.Fecha, MonthName(Dia.Month) & " " & Dia.Day.ToString)
            End If
            prn.AddText(Print.Fields.Fuente, Fuente)
            If MarcoCircunstancias > 0 Then
                prn.AddText(Print.Fields.MarcoCircunstancias, CStr(MarcoCircunstancias))
                Dim sMarco As String = Nothing
                ' When MarcoEsOtro returns True, it fills sMarco, and Mensaje2 shows, for example,
                ' "Marco: 12 -> " followed by that text.
                If MarcoEsOtro(CStr(MarcoCircunstancias), sMarco) Then prn.AddText(Print.Fields.Mensaje2, "Marco: " & MarcoCircunstancias.ToString.Trim & " -> " & sMarco)
            End If
            prn.AddText(Print.Fields.Mensaje, Mensaje)
            prn.AddText(Print.Fields.NombreAyudante, NombreAyudante)
            prn.AddText(Print.Fields.NombreEstudiante, NombreEstudiante)
            prn.AddText(Print.Fields.NumAsignacion, NumAsignacion)
            prn.AddText(Print.Fields.Sala, CStr(Sala))
            prn.AddText(Print.Fields.Titulo, Titulo)

            prn.Print()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region
End Module
