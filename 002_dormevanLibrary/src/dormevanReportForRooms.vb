' Turns a program XmlElement into one HTML page with a row per assignment part and a column group
' per room, returning whatever WriteHtml makes of the collected lines. CreateProgram calls
' InitHtmlReport and AddTitle, then calls AddWeek for each child week. AddWeek writes the date,
' PTS and header rows straight into colHtml but builds each part's row in colAssign:
' AddAssignment_Data fills the number and title cells, AddAssignment_Room appends one cell group
' per room, and AddAssignments then copies the rows out. FixAO strips the AO cell from templates
' whenever bPrintAO is False, and CreateProgram narrows the AO column to match. Every method
' stores exceptions in _Error instead of rethrowing.
Imports System.Xml
Imports System.CodeDom
Imports System.Collections.Specialized

Public Class dormevanReportForRooms

#Region "Variables"
    ''' <summary>
    ''' Every finished HTML fragment in output order; InitHtmlReport replaces it, so each
    ''' CreateProgram call starts from an empty page.
    ''' </summary>
    Private colHtml As New StringCollection
    ''' <summary>
    ''' Rows under construction for the current week, keyed by part number; each key ends up holding
    ''' one row string, and AddWeek swaps in a new collection after the rows are copied out.
    ''' </summary>
    Private colAssign As NameValueCollection
    ''' <summary>
    ''' Holds the last exception caught by any method; the failing step is skipped and the report
    ''' carries on.
    ''' </summary>
    Private _Error As Exception
    ''' <summary>
    ''' ID_DIS value treated as the points row: AddWeek prints it through AddPoints and excludes it
    ''' from the room-by-room assignment rows.
    ''' </summary>
    Private NumPTS As Integer = 3
    ''' <summary>
    ''' Toggled by each AddAssignment_Room call so consecutive room cells alternate between the
    ''' plain and 'b' CSS classes; AddWeek resets it to True at the start of every part, so the
    ''' first room cell of a part gets the 'b' classes.
    ''' </summary>
    Private bDiferentColor As Boolean = True
    Private sAssign As String
#Region "HTML DIRECTION"

    ''' <summary>
    ''' The templates' !COLSPAN! tokens are left in place here; InitHtmlReport overwrites this value
    ''' with the real column count and CreateProgram hands it to WriteHtml with the lines.
    ''' </summary>
    Private sColSpanRooms As String = "2"

    Private sHtmlBegin As String = _
        " <html>" & _
        "<head>" & _
        "	<link rel=Stylesheet href=stylesheet_2.css>" & _
        "</head>" & _
        "<body link=blue vlink=purple>" & _
        "	<!--BODY-->" & _
        "   <center>"

    Private sHtmlEnd As String = _
        "	</center>" & _
        "</body>" & _
        "</html>"

    Private sTableBegin As String = _
        " <table cellspacing='0' cellpadding='0' border='0' style='width: 95%; border-collapse: collapse; table-layout: fixed;'>"
    Private sColumnsBase As String = _
        "  <colgroup>" & _
        "   <col style='width: 5%;'>" & _
        "   <col style='width: 20%;'> "

    ''' <summary>
    ''' Three columns per room: the assignee column plus the 'ao' col spanning AO and MC.
    ''' CreateProgram rewrites span='2' to span='1' when AO is hidden, and its search text must
    ''' match this string exactly.
    ''' </summary>
    Private sColumnsAssign As String = _
        "   <col style='width: 10%;'>" & _
        "   <col id='ao' style='width: 3%;' span='2'> "

    Private sColumnsEnd As String = _
        "   </colgroup>"


    Private sTableEnd As String = "</table>"

    Private sTitle As String = _
        " <!-- TITULO --><tr height='21' style='height: 100%;'> " & _
        " <td height='100%' style='width: 100%; height: 100%;' class='xl66' colspan='!COLSPAN!'>" & _
        " !TITULO!</td>" & _
        " </tr>"

    Private sSepLine As String = " <!-- SEPARADOR --><tr height=20 style='height:15.0pt'>" & _
        " <td height=20 colspan=!COLSPAN! class=xl65 style='height:15.0pt;mso-ignore:colspan'></td></tr>"

    Private sDate As String = _
        " <!-- FECHA --><tr height=20 style='height:15.0pt'> " & _
        "  <td width='100%' height='100%' style='width: 100%; height: 100%;' class='xl66' colspan='!COLSPAN!'>!FECHA!</td> </tr>"


    Private sPoints As String = _
    " <!-- PUNTOS --><tr height=20 style='height:15.0pt'>" & _
            "	<td height=20 class=xl71 style='height:15.0pt'>!PTS!</td>" & _
            "	<td class=xl72>!PTS_ENCARGADO!</td>" & _
            "</tr>"


    Private sHeaderBase As String = _
        " <!-- ENCABEZADOS --><tr height=20 style='height:15.0pt'>" & _
        "	<td class='xl71'>#</td>" & _
        "	<td class='xl73'>Titulo y Fuente</td>"
    ''' <summary>
    ''' The 'visibility' style on the AO cell is the marker FixAO looks for, and the text AO inside
    ''' it is where FixAO starts searching for the cell bounds.
    ''' </summary>
    Private sHeaderRoom As String = _
        " 	<td class='xl73'>SALA !#SALA!</td>" & _
        "	<td class='xl74' style='visibility:visible;'>AO</td>" & _
        "	<td class='xl74'>MC</td>"
    Private sHeaderEnd As String = _
        " </tr>"

    Private sInfo As String = " <tr height=20 style='height:15.0pt'>  " & _
          "<td height=20 class=xl73 colspan=2 style='height:15.0pt;mso-ignore:colspan'>!INFO!</td></tr>"

    ''' <summary>
    ''' Opening of a part row with the number and title cells; AddWeek adds it as the first value
    ''' for a part's key, and AddAssignment_Data fills !#! and !FUENTE!.
    ''' </summary>
    Private sAssignmentBegin As String = _
        " <!-- ASIGNACION --><tr height=100%  >" & _
        "	<td height=100% class=xl76 >!#!</td>" & _
        "    <td style='border-left: medium none;' class='xl75'>!FUENTE!</td>"

    ''' <summary>
    ''' One room's cell group, appended once per assignment by AddAssignment_Room; its tokens are
    ''' replaced right after appending, so only the newest group still holds them.
    ''' </summary>
    Private sAssignment As String = _
        " 	<td style='border-left: medium none;' class='xl75'>!ENC!</td>" & _
        "	<td style='border-left: medium none; visibility:visible;' class='xl77'>!AO!</td>" & _
        "	<td style='border-left: medium none;' class='xl77'>!MC!</td>"
    Private sAssignmentEnd As String = "</tr><!-- -->"
#End Region
#End Region

    ''' <summary>
    ''' Resets both collections and writes the page head, the table start and one colgroup block per
    ''' room; it must run before any other Add method.
    ''' </summary>
    Private Function InitHtmlReport()
        Try
            ' Two fixed columns plus three per room, less one per room when AO is hidden; with
            ' nSalasMaximas = 3 that is 2 + 9 = 11, or 11 - 3 = 8, stored as text.
            sColSpanRooms = 2 + (nSalasMaximas * 3)
            If bPrintAO = False Then sColSpanRooms = CInt(sColSpanRooms) - (nSalasMaximas)
            colHtml = New StringCollection
            colAssign = New NameValueCollection

            colHtml.Add(sHtmlBegin)
            colHtml.Add(sTableBegin)
            colHtml.Add(sColumnsBase)
            Dim I As Integer
            For I = 1 To nSalasMaximas
                colHtml.Add(sColumnsAssign)
            Next
            colHtml.Add(sColumnsEnd)

        Catch ex As Exception
            _Error = ex
        End Try
    End Function
    Private Sub AddTitle(ByVal Title As String)
        Dim strTitle As String = sTitle
        Try
            strTitle = strTitle.Replace("!TITULO!", Title)
            colHtml.Add(strTitle)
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
    Private Sub AddDate(ByVal sDate As String)
        Dim Chain As String = Me.sDate
        Try
            Chain = Chain.Replace("!FECHA!", sDate)
            colHtml.Add(Chain)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddPoints(ByVal Encharged As String, ByVal Source As String)
        Dim strPTS As String = sPoints
        Try
            strPTS = strPTS.Replace("!PTS!", "PTS")
            strPTS = strPTS.Replace("!PTS_ENCARGADO!", Source & " (" & Encharged & ")")
            colHtml.Add(strPTS)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddInfoTitle(ByVal Info As String)
        Dim strInfo As String = sInfo
        Try
            strInfo = strInfo.Replace("!INFO!", Info)
            colHtml.Add(strInfo)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddHeaders()
        Dim strHeader As String

        Try
            strHeader = sHeaderRoom
            colHtml.Add(sHeaderBase)
            ' FixAO edits the template once, before the loop, so every room header keeps or drops
            ' its AO cell alike; the loop then stamps room numbers 1 to nSalasMaximas into copies.
            Call FixAO(strHeader)
            Dim I As Integer
            For I = 1 To nSalasMaximas
                colHtml.Add(strHeader.Replace("!#SALA!", I.ToString))
            Next
            colHtml.Add(sHeaderEnd)
        Catch ex As Exception
            _Error = ex
        End Try

    End Sub
    Private Sub AddAssignments()
        Dim I As Integer
        Try
            ' The integer indexer returns every value under a key joined by commas. Keys were
            ' added in part order, so rows come out in part number order.
            For I = 0 To colAssign.Count - 1
                colHtml.Add(colAssign(I))
            Next
        Catch ex As Exception
            _Error = ex
        End Try

    End Sub
    Private Sub AddAssignment_Data(ByVal Number As String, ByVal Title As String, ByVal Source As String)
        Try

            Dim TitleTooLong As Boolean
            Dim StringFuente As Boolean
            Dim strTitle As String = Title
            TitleTooLong = False
            StringFuente = False

            Dim strAssignment As String = sAssignment
            Call FixAO(strAssignment)

            ' In AddWeek's flow the key already holds sAssignmentBegin, so this Add is skipped; an
            ' absent key reads as Nothing, and a key holding an empty string also counts as
            ' missing because VB's = treats "" as Nothing.
            If colAssign(Number) = Nothing Then
                colAssign.Add(Number, strAssignment)
            End If
            sAssign = colAssign(Number)
            ' Setting through the indexer replaces all values under the key with this one string,
            ' so the row stays a single value; !#! becomes whatever LoadDiscSiglas returns for the
            ' part number.
            colAssign(Number) = colAssign(Number).Replace("!#!", LoadDiscSiglas(Number.ToString))

            'DECIDE IF ADD THE FUENTE
            If strTitle = Source Then Source = Nothing
            ' If strTitle is longer than the maximum then mark it
            If strTitle.Length > nMaxTitleLength Then TitleTooLong = True
            ' if Source has a value, add it
            If Not Source = Nothing Then
                StringFuente = True
                strTitle = strTitle & "</br>" & Source
            End If


            ' GetAttribute returns "" for a missing FUENTE, and VB compares "" equal to Nothing,
            ' so an absent or title-equal source leaves just the title; otherwise the cell reads
            ' 'Title</br>Source'.
            colAssign(Number) = colAssign(Number).Replace("!FUENTE!", strTitle)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddAssignment_Room(ByVal Number As String, ByVal Room As Integer, ByVal Enc As String, ByVal Help As String, ByVal AO As String, ByVal MC As String)
        Dim encToken As String = "!ENC!"
        Dim aoToken As String = "!AO!"
        Dim mcToken As String = "!MC!"
        Dim strAssig As String = sAssignment

        Try

            ' When the key is absent, the raw sAssignment becomes its first value; AddWeek always
            ' creates the key beforehand.
            If colAssign(Number) = Nothing Then
                colAssign.Add(Number, sAssignment)
            End If
            Call FixAO(strAssig)

            sAssign = colAssign(Number)

            ' Example: three rooms with one assignment each give 'b', plain, 'b'. The flag flips
            ' per call, so a room with no assignment does not use up a color.
            If bDiferentColor Then
                bDiferentColor = False
                strAssig = strAssig.Replace("class='xl75'", "class='xl75b'")
                strAssig = strAssig.Replace("class='xl77'", "class='xl77b'")
            Else
                bDiferentColor = True
            End If
            ' sAssign held the key's joined current value; appending and writing it back keeps the
            ' row as one string.
            sAssign += strAssig

            colAssign(Number) = sAssign
            ' An empty AYUDANTE also counts as Nothing, so the helper line appears only when the
            ' attribute has text, as 'Enc</br> Help'.
            If Not Help = Nothing Then
                colAssign(Number) = colAssign(Number).Replace(encToken, Enc & "</br> " & Help)
            Else

                colAssign(Number) = colAssign(Number).Replace(encToken, Enc)
            End If
            colAssign(Number) = colAssign(Number).Replace(aoToken, AO)
            colAssign(Number) = colAssign(Number).Replace(mcToken, MC)

        Catch ex As Exception
            _Error = ex
        End Try

    End Sub
    ''' <summary>
    ''' Removes the &lt;td&gt;…&lt;/td&gt; cell around the first 'AO' text when bPrintAO is False
    ''' and the string carries a 'visibility' style; the result comes back through the ByRef
    ''' argument, not the return value.
    ''' </summary>
    Private Function FixAO(ByRef AO As String)
        If Not bPrintAO Then
            If InStr(AO, "visibility") > 0 Then
                Dim i As Integer = InStr(AO, "AO")
                Dim j As Integer = i
                Dim IsAOFrom As Integer = 0
                Dim IsAOTo As Integer = 0
                ' Walks back from the first 'AO' to the nearest '<td'; IsAOFrom is the count of
                ' characters before that cell, and stays 0 if no '<td' precedes it, so nothing is
                ' kept in front.
                While IsAOFrom = 0
                    If Mid(AO, i, 3) = "<td" Then IsAOFrom = i - 1 Else i += -1
                    If i <= 0 Then Exit While
                End While
                ' Walks forward to the first '/td>' after 'AO'; IsAOTo is the 1-based position
                ' just past the closing tag.
                Do Until IsAOTo <> 0
                    If Mid(AO, j, 4) = "/td>" Then IsAOTo = j + 4 Else j += 1
                    If j > AO.Length Then Exit Do
                Loop
                ' Joining prefix and suffix drops the cell; in sHeaderRoom the AO cell between the
                ' SALA and MC cells disappears, leaving two cells per room.
                Dim A As String = Mid(AO, 1, IsAOFrom)
                Dim B As String = Mid(AO, IsAOTo, AO.Length)
                AO = A & B
            End If
        End If
    End Function
    Private Sub FinishHtmlReport()
        Try
            colHtml.Add(sTableEnd)
            colHtml.Add(sHtmlEnd)
        Catch ex As Exception
            _Error = ex
        End Try

    End Sub
    ''' <summary>
    ''' Builds the whole page from the program element's TITULO and its child weeks; on any
    ''' exception the catch records it and the function returns Nothing.
    ''' </summary>
    Public Function CreateProgram(ByVal xmlProgram As XmlElement) As String
        Try
            '----------------------------------
            'SCORRE TODAS LA SEMANAS PARA IMPRIMIRLAS
            '----------------------------------
            Dim xmlWeek As XmlElement
            Call InitHtmlReport()
            Call AddTitle(xmlProgram.GetAttribute("TITULO"))
            ' Each child node is cast to XmlElement, so a comment or text node among the weeks
            ' raises an exception that ends the whole build.
            For Each xmlWeek In xmlProgram.ChildNodes
                Call AddWeek(xmlWeek)
                Call ReleaseMemmory()
            Next
            FinishHtmlReport()
            Dim finHTML As New StringCollection
            ' With AO hidden each room's column group must shrink from three columns to two to
            ' match the removed cells, so every line is copied with the 'ao' col span reduced to
            ' 1.
            If bPrintAO = False Then
                Dim lineHTML As String
                For Each lineHTML In colHtml
                    lineHTML = lineHTML.Replace("<col id='ao' style='width: 3%;' span='2'>", "<col id='ao' style='width: 3%;' span='1'>")
                    finHTML.Add(lineHTML)
                Next
            Else
                ' With AO shown, the same collection is passed on without copying.
                finHTML = colHtml
            End If
            Dim cols As New Collection
            cols.Add("stylesheet_2.css")
            cols.Add("bg_header.jpg")
            Return WriteHtml(finHTML, cols, sColSpanRooms)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function

    Private Sub AddWeek(ByVal Week As XmlElement)
        Dim xmlAssig As XmlElement

        Dim continueRooms As Boolean
        Dim strFecha As String
        Dim LastExam As Boolean
        Try
            '----------------------------------
            'FOR A WEEK IT MUST BRING ALL THE
            'ASSIGNMENT
            '----------------------------------
            continueRooms = False
            Call AddSeparator()
            ' VISITA is converted implicitly to Boolean, so it must read 'True', 'False' or a
            ' number; visit weeks show the date NearWeekDay gives for dSchoolVisitDay instead of
            ' FECHA itself.
            If Week.GetAttribute("VISITA") Then
                strFecha = Fecha(NearWeekDay(Week.GetAttribute("FECHA"), dSchoolVisitDay).ToShortDateString)
            Else
                strFecha = Fecha(Week.GetAttribute("FECHA"))
            End If
            Call AddDate(strFecha)

            '----------------------------------
            ' INTRODUCES THE PUNTOS
            '----------------------------------

            Dim xmlPts As XmlElement
            ' The first child whose ID_DIS equals NumPTS supplies the points row, printed as
            ' 'FUENTE (ESTUDIANTE)'; a week without one gets no points row.
            xmlPts = Week.SelectSingleNode("*[@ID_DIS='" & NumPTS.ToString & "']")
            If Not xmlPts Is Nothing Then
                Call AddPoints(xmlPts.GetAttribute("ESTUDIANTE"), xmlPts.GetAttribute("FUENTE"))
            End If



            '----------------------------------------------------------
            'IT CHECKS IF THE NEXT AO IS A Repaso ORAL
            '----------------------------------------------------------
            If Week.GetAttribute("REPASO") Then
                ' A review week prints only this note row and skips the headers and assignment
                ' rows; REPASO is converted to Boolean like VISITA.
                AddInfoTitle("Repaso Oral")
                Exit Sub
            End If

            Call AddHeaders()

            LastExam = False
            Dim nAssignRders As Integer = 1
            ' Every part number of the week in order, and within a part, rooms 1 to nSalasMaximas.
            Do
                LastExam = False
                bDiferentColor = True
                '-----------------------------------------------------------
                'FOR EACH PART OF THE AO
                '-----------------------------------------------------------
                For intSala As Integer = 1 To nSalasMaximas
                    ' XPath compares ID_DIS and SALA as strings here, so only exact text such as
                    ' '2' matches; the NumPTS test keeps the points part out of the rows.
                    For Each xmlAssig In Week.SelectNodes("*[@ID_DIS !='" & NumPTS.ToString & "' and @ID_DIS='" & nAssignRders.ToString & "' and @SALA ='" & intSala.ToString & "']")
                        If LastExam = False Then
                            ' Only the first assignment of a part opens its row; later rooms of
                            ' the same part just append cell groups.
                            colAssign.Add(nAssignRders.ToString, sAssignmentBegin)
                            Call AddAssignment_Data(xmlAssig.GetAttribute("ID_DIS"), xmlAssig.GetAttribute("TITULO"), xmlAssig.GetAttribute("FUENTE"))
                            LastExam = True
                        End If
                        continueRooms = True
                        Call AddAssignment_Room(xmlAssig.GetAttribute("ID_DIS"), xmlAssig.GetAttribute("SALA"), xmlAssig.GetAttribute("ESTUDIANTE"), xmlAssig.GetAttribute("AYUDANTE"), xmlAssig.GetAttribute("ASPECTO"), xmlAssig.GetAttribute("MARCO"))
                        Call ReleaseMemmory()
                    Next
                    Call ReleaseMemmory()
                Next
                If continueRooms = True Then
                    continueRooms = False
                    ' Adding a second value makes the indexer return 'row,</tr><!-- -->'; removing
                    ' ',</tr>' and writing it back rejoins the row as one value without the comma.
                    colAssign.Add(nAssignRders.ToString, sAssignmentEnd)
                    colAssign(nAssignRders.ToString) = colAssign(nAssignRders.ToString).Replace(",</tr>", "</tr>")
                End If
                ' The loop goes on while any child has an ID_DIS numerically >= the next number;
                ' with parts 1, 2 and 4 it runs for 1 to 4, and part 3 (NumPTS) yields no row.
                nAssignRders += 1
            Loop Until Week.SelectSingleNode("*[@ID_DIS >= " & nAssignRders & "]") Is Nothing
            Call AddAssignments()
            ' A fresh collection means next week's part numbers start new keys instead of
            ' appending to this week's rows.
            colAssign = New NameValueCollection
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub

End Class
