' Produces an HTML grading sheet from a program element: CreateProgram writes the page head and a
' title row from the program's TITULO, SALA and FECHA, then AddAsig walks each child week room by
' room and part by part. For each matching assignment it writes a separator and then either a
' one-line PTS banner (ID_DIS 3) or a full block that AddAssignment builds from the assignment's
' attributes. Lines collect in colHtml and go to WriteHtml with the names of the stylesheet and
' header image. Exceptions are stored in _Error and the current step is abandoned.
Imports System.Xml
Imports System.CodeDom
Imports System.Collections.Specialized
Public Class dormevanReportGrade
    Private colHtml As New StringCollection
    Private _Error As Exception
    ''' <summary>
    ''' Set only through the constructor; when False the Puntos cell of every block is left empty
    ''' instead of listing the aspect's details.
    ''' </summary>
    Private bAddPoint As Boolean = True
    Private sAssign As String

    Private sHtmlBegin As String = _
         " <html> " & _
            "<head>  " & _
            "<link rel=Stylesheet href=grade.css>" & _
            "</head>" & _
            "<body><div id='Calificacion_643' align=center >"

    Private sHtmlEnd As String = " </div></body></html>"

    Private sTableBegin As String = _
            " <table border=0 cellpadding=0 cellspacing=0 width=90% class=xl63643 " & _
            "style='border-collapse:collapse;table-layout:fixed;width:90%'> " & _
            "    <col class=xl63643 width=13 style='mso-width-source:userset;mso-width-alt: " & _
            "475;width:10pt'> " & _
            "    <col class=xl63643 width=103 style='mso-width-source:userset;mso-width-alt: " & _
            "3766;width:77pt'> " & _
            "    <col class=xl63643 width=307 style='mso-width-source:userset;mso-width-alt: " & _
            "11227;width:230pt'> " & _
            "    <col class=xl63643 width=38 style='mso-width-source:userset;mso-width-alt: " & _
            "1389;width:29pt'> " & _
            "    <col class=xl63643 width=64 span=2 style='width:48pt'> " & _
            "    <col class=xl63643 width=15 style='mso-width-source:userset;mso-width-alt: " & _
            "548;width:11pt'>"
    Private sTableEnd As String = "</table>"

    Private sTitle As String = _
            " <!-- TITULO --><tr height=21 style='height:15.75pt'> " & _
            "  <td colspan=7 height=21 class=xl75643 width=604 style='border-right:.5pt solid " & _
            "#4F81BD; height:15.75pt;width:453pt'>!TITULO!</td></tr><tr height=20 " & _
            "style='height:15.0pt'>  " & _
            " <td height=20 class=xl73643 style='height:15.0pt'>&nbsp;</td> " & _
            "  <td class=xl68643>SALA # !SALA!</td> " & _
            "  <td colspan=2 class=xl74643>&nbsp;</td> " & _
            "  <td colspan=3 class=xl74643 style='border-right:.5pt solid #4F81BD'>!FECHA!</td></tr>"
    Private sPTS As String = _
    " <!-- PTS --><tr height=21 style='height:15.75pt'> " & _
            "  <td colspan=7 height=21 class=xl75643 width=604 style='border-right:.5pt solid " & _
            "#4F81BD; height:15.75pt;width:453pt'>!PTS!</td></tr>"

    Private sSepLine As String = " <!-- SEPARADOR --><tr height=10 style='mso-height-source:userset;height:7.5pt'>  " & _
            " <td colspan=7 height=10 class=xl82643 style='height:7.5pt'>&nbsp;</td></tr>"

    ''' <summary>
    ''' One whole assignment block of rows; AddAssignment fills !NUM!, !AO!, !ENC!, !FUENTE!, !MC!
    ''' and !PUNTOS! in a fresh copy each time, so the template itself never changes.
    ''' </summary>
    Private sAssignment As String = _
    " <!-- ASIGNACION --> " & _
    "	<tr height=20 style='height:15.0pt'>  " & _
    "		<td height=20 class=xl70643 style='height:15.0pt;border-top:none'>&nbsp;</td>  " & _
    "		<td class=xl78643 style='border-top:none'>Parte</td>  " & _
    "		<td colspan=2 class=xl87643 style='border-right:.5pt solid #4F81BD'>!NUM!</td>  " & _
    "		<td class=xl77643 style='border-top:none;border-left:none'>Ejercicios</td>  " & _
    "		<td class=xl77643 style='border-top:none;border-left:none'>Concluido</td>  " & _
    "		<td class=xl79643 style='border-top:none'>&nbsp;</td> " & _
    "	</tr>     " & _
    "	<tr height=20 style='height:15.0pt'>  " & _
    "		<td rowspan=6 height=239 class=xl65643 style='height:179.25pt'>&nbsp;</td>  " & _
    "		<td class=xl63643>AO</td>  " & _
    "		<td colspan=2 class=xl64643 style='border-right:.5pt solid #4F81BD; visibility:visible;'>!AO!</td>  " & _
    "		<td class=xl76643 style='border-top:none;border-left:none'>&nbsp;</td>  " & _
    "		<td class=xl76643 style='border-top:none;border-left:none'>&nbsp;</td>  " & _
    "		<td rowspan=6 class=xl66643>&nbsp;</td> " & _
    "	</tr> " & _
    "	<tr height=20 style='height:15.0pt'> " & _
    "		<td height=20 class=xl63643 style='height:15.0pt'>Encargado</td>  " & _
    "		<td colspan=4 class=xl64643>!ENC!</td> " & _
    "	</tr> " & _
    "	<tr height=100%> " & _
    "		<td height=20 class=xl63643 style='height:15.0pt'>Tema</td>  " & _
    "		<td colspan=4 class=xl64643>!FUENTE!</td> " & _
    "	</tr> " & _
    "	<tr height=20 style='height:15.0pt'>  " & _
    "		<td height=20 class=xl63643 style='height:15.0pt'>MC</td> " & _
    "		<td colspan=4 class=xl64643>!MC!</td> " & _
    "	</tr> " & _
    "	<tr height=139 style='mso-height-source:userset;height:104.25pt'>  " & _
    "		<td height=139 class=xl76643 style='height:104.25pt'>Puntos</td>  " & _
    "		<td colspan=4 class=xl83643 style='border-left:none'>!PUNTOS!</td> " & _
    "	</tr> " & _
    "	<tr height=20 style='height:15.0pt'> " & _
    "		<td height=20 class=xl76643 style='height:15.0pt;border-top:none'>Siguiente AO</td>  " & _
    "		<td class=xl81643 style='border-top:none;border-left:none'>&nbsp;</td>  " & _
    "		<td colspan=3 class=xl84643 style='border-right:.5pt solid #4F81BD'>Tiempo</td> " & _
    "	</tr> " & _
    "	<tr height=20 style='height:15.0pt'>   " & _
    "	<td colspan=7 height=20 class=xl67643 style='border-right:.5pt solid #4F81BD; height:15.0pt'>&nbsp;</td>   " & _
    "</tr>"

    ''' <summary>
    ''' The only constructor shown, so every caller must choose whether checklists are printed.
    ''' </summary>
    Public Sub New(ByVal AddPoints As Boolean)
        bAddPoint = AddPoints
    End Sub

    Private Function InitHtmlReport()
        Try
            colHtml = New StringCollection
            colHtml.Add(sHtmlBegin)
            colHtml.Add(sTableBegin)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function
    Private Sub AddTitle(ByVal Title As String, ByVal Sala As String, ByVal Fecha As String)
        Dim strTitle As String = sTitle
        Try
            strTitle = strTitle.Replace("!TITULO!", Title)
            strTitle = strTitle.Replace("!SALA!", Sala)
            strTitle = strTitle.Replace("!FECHA!", Fecha)
            colHtml.Add(strTitle)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes the banner text as PTS, a space, then Responsable, in one full-width row.
    ''' </summary>
    Private Sub AddPTS(ByVal PTS As String, ByVal Responsable As String)
        Dim strPTS As String = sPTS
        Try
            strPTS = strPTS.Replace("!PTS!", PTS & " " & Responsable)
            colHtml.Add(strPTS)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddSeparator()
        Try
            colHtml.Add(sSepLine)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddAssignment(ByVal Num As String, ByVal AO As String, ByVal Student As String, ByVal Helper As String, ByVal Title As String, ByVal Source As String, ByVal MC As String)
        Dim strAsig As String
        Dim strpuntos As String = Nothing
        Try
            strAsig = sAssignment
            strAsig = strAsig.Replace("!NUM!", Num)
            ' The AO cell shows the code followed by LoadAspect's text for it, joined as 'code -
            ' text'.
            strAsig = strAsig.Replace("!AO!", AO & " - " & LoadAspect(AO, True))
            If Not Helper = Nothing Then
                strAsig = strAsig.Replace("!ENC!", Student & " - " & Helper)
            Else
                strAsig = strAsig.Replace("!ENC!", Student)
            End If


            ' A source equal to the title is blanked; since VB treats "" as equal to Nothing,
            ' blank and missing sources both leave the Tema cell with the title alone, otherwise
            ' it reads 'Title</br>Source'.
            If Title = Source Then Source = ""
            If Not Source = Nothing Then
                strAsig = strAsig.Replace("!FUENTE!", Title & "</br>" & Source)
            Else
                strAsig = strAsig.Replace("!FUENTE!", Title)
            End If

            strAsig = strAsig.Replace("!MC!", MC)

            Dim Detalles As Xml.XmlNodeList
            Dim Detalle As XmlElement
            ' Each detail element from DetallesAspecto(AO) becomes an unchecked box line '[ ]
            ' NOMBRE</br>' in the Puntos cell, in node order.
            If bAddPoint Then
                Detalles = DetallesAspecto(AO)
                For Each Detalle In Detalles
                    strpuntos = strpuntos & "[ ] " & Detalle.GetAttribute("NOMBRE") & "</br>"
                Next
            End If
            ' When no lines were built strpuntos is Nothing, and String.Replace with a null
            ' replacement deletes the token, leaving the cell empty.
            strAsig = strAsig.Replace("!PUNTOS!", strpuntos)
            colHtml.Add(strAsig)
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
    ''' Returns Nothing if any step throws, since the catch only records the exception.
    ''' </summary>
    Public Function CreateProgram(ByVal xmlProgram As XmlElement) As String
        Try

            Dim xmlWeek As XmlElement
            Call InitHtmlReport()
            Call AddTitle(xmlProgram.GetAttribute("TITULO"), xmlProgram.GetAttribute("SALA"), xmlProgram.GetAttribute("FECHA"))
            For Each xmlWeek In xmlProgram.ChildNodes
                Call AddAsig(xmlWeek)
                Call ReleaseMemmory()
            Next
            FinishHtmlReport()
            Dim cols As New Collection
            cols.Add("grade.css")
            cols.Add("bg_header.jpg")
            ' No column count is passed; this table's colspans are fixed at 7 in the templates.
            Return WriteHtml(colHtml, cols, Nothing)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function

    ''' <summary>
    ''' Sheets come out grouped by room, then by part number from 1 to the week's highest ID_DIS.
    ''' Assignments whose SALA or ID_DIS fall outside those ranges are not printed. Attributes are
    ''' compared as strings, so "03" does not match part 3.
    ''' </summary>
    Private Sub AddAsig(ByVal Asig As XmlElement)
        Dim xmlAssig As XmlElement
        Try
            Dim I, J As Integer
            For I = 1 To nSalasMaximas
                ' The XPath keeps children whose ID_DIS is not less than any sibling's, which is
                ' the highest; with parts 1, 2 and 5, J runs 1 to 5. When no child has ID_DIS, ?.
                ' yields Nothing and Val gives 0, so nothing is printed for that room.
                For J = 1 To Val(Asig.SelectSingleNode("*[not(@ID_DIS < ../*/@ID_DIS)]/@ID_DIS")?.Value)
                    For Each xmlAssig In Asig.SelectNodes("*[@ID_DIS='" & J.ToString & "' and @SALA='" & I.ToString & "']")

                        Call AddSeparator()
                        ' Part '3' gets the banner instead of a block: PARTE 'P', FUENTE 'F' and
                        ' ESTUDIANTE 'S' give 'P (F)  S', with two spaces from the trailing space
                        ' here plus AddPTS's separator.
                        If xmlAssig.GetAttribute("ID_DIS") = "3" Then
                            Call AddPTS(xmlAssig.GetAttribute("PARTE") & " (" & xmlAssig.GetAttribute("FUENTE") & ") ", xmlAssig.GetAttribute("ESTUDIANTE"))
                        Else
                            Call AddAssignment(xmlAssig.GetAttribute("PARTE"), xmlAssig.GetAttribute("ASPECTO"), xmlAssig.GetAttribute("ESTUDIANTE"), xmlAssig.GetAttribute("AYUDANTE"), xmlAssig.GetAttribute("TITULO"), xmlAssig.GetAttribute("FUENTE"), xmlAssig.GetAttribute("MARCO"))
                        End If
                        Call ReleaseMemmory()
                    Next
                    Call ReleaseMemmory()
                Next
                Call ReleaseMemmory()
            Next


        Catch ex As Exception
            _Error = ex
        End Try
    End Sub

End Class
