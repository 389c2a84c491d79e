''' <remarks>
''' La generación del reporte se hace a partir de los datos en formato XML
''' El reporte es generado en formato HTML y retornado como cadena.
''' Las imágenes y hoja de estilos son agregadas
'''  mediante una colección de archivos.
''' </remarks>
Public Class dormevanReport

    ''' <summary>
    ''' Holds the report's HTML fragments in the order they are appended. CreateProgram passes the
    ''' whole collection to WriteHtml, so every Add* call must run between InitHtmlReport and
    ''' FinishHtmlReport.
    ''' </summary>
    Private colHtml As New Specialized.StringCollection
    ''' <summary>
    ''' Maps an assignment number (the ID_DIS text) to its row template while it is being filled in.
    ''' AddWeek replaces it for each week, so rows never carry over from one week to the next.
    ''' </summary>
    Private colAssign As Specialized.NameValueCollection
    '' Stores the last error (if any) occured while the method executes.
    Private _Error As Exception
#Region " Clases y variables privadas"
    ''' <summary>
    ''' The ID_DIS value that marks the points entry. AddWeek writes that entry through AddPoints
    ''' and leaves it out of the assignment rows.
    ''' </summary>
    Private NumPTS As Integer = 3
    'Cadenas de Texto usadas para formar el documento HTML
    Private sAssign As String
    '---------------------------------
    Private sHtmlBegin As String = " <html><head>	<link rel=Stylesheet href=stylesheet.css></head><body link=blue vlink=purple>	<!--BODY-->   <center>"
    Private sHtmlEnd As String = "	</center></body></html>"
    '--------------------------------
    Private sTableBegin As String = " <table border=0 cellpadding=0 cellspacing=0 width=691 style='border-collapse:collapse;table-layout:fixed;width:519pt'>		<col width=47 style='mso-width-source:userset;mso-width-alt:1718;width:35pt'>		<col width=113 style='mso-width-source:userset;mso-width-alt:4132;width:85pt'>		<col width=24 span=2 style='mso-width-source:userset;mso-width-alt:877; width:18pt'>		<col width=322 style='mso-width-source:userset;mso-width-alt:11776;width:242pt'>		<col width=113 style='mso-width-source:userset;mso-width-alt:4132;width:85pt'>		<col width=24 span=2 style='mso-width-source:userset;mso-width-alt:877; width:18pt'>"
    Private sTableEnd As String = "</table>"
    '--------------------------------
    Private sTitle As String = " <!-- TITULO --><tr height=21 style='mso-height-source:userset;height:16.35pt'> <td colspan=8 height=100% class=xl66 width=100% style='height:100%; width:100%'>!TITULO!</td></tr>"
    Private sSepLine As String = " <!-- SEPARADOR --><tr height=20 style='height:15.0pt'> <td height=20 colspan=8 class=xl65 style='height:15.0pt;mso-ignore:colspan'></td></tr>"
    Private sDate As String = " <!-- FECHA --><tr height=20 style='height:15.0pt'>	<td height=20 colspan=2 class=xl67 style='height:15.0pt;mso-ignore:colspan'>&nbsp;</td>	<td colspan=2 class=xl68 style='mso-ignore:colspan'>&nbsp;</td>	<td class=xl69>!FECHA!</td>	<td colspan=2 class=xl68 style='mso-ignore:colspan'>&nbsp;</td>	<td class=xl70>&nbsp;</td></tr>"
    Private sPoints As String = " <!-- PUNTOS --><tr height=20 style='height:15.0pt'>	<td height=20 class=xl71 style='height:15.0pt'>!PTS!</td>	<td class=xl72>!PTS_ENCARGADO!</td>	<td colspan=6 class=xl72>!PTS_FUENTE!</td></tr>"
    Private sHeader As String = " <!-- ENCABEZADOS --><tr height=20 style='height:15.0pt'>	<td height=20 class=xl73 colspan=2 style='height:15.0pt;mso-ignore:colspan'>SALA PRINCIPAL</td>	<td class=xl74 style='visibility:visible;'>AO</td>	<td class=xl74>MC</td>	<td class=xl73></td>	<td class=xl73>SEGUNDA SALA</td>	<td class=xl74 style='visibility:visible;'>AO</td>	<td class=xl74>MC</td></tr>"
    Private sInfo As String = " <tr height=20 style='height:15.0pt'>  <td height=20 class=xl73 colspan=2 style='height:15.0pt;mso-ignore:colspan'>!INFO!</td></tr>"
    ''' <summary>
    ''' Row template. AddAssignment_Data fills !#! and !FUENTE!, AddAssignment_Room fills one room's
    ''' trio of placeholders, and AddAssignments blanks whatever room placeholders remain.
    ''' </summary>
    Private sAssignment As String = " <!-- ASIGNACION --><tr height=100%  >	<td height=100% class=xl76 >!#!</td>	<td class=xl75 style='border-left:none'>!ENC1!</td>	<td class=xl77 style='border-left:none'>!AO1!</td>	<td class=xl77 style='border-left:none'>!MC1!</td>	<td class=xl75 style='border-left:none'>!FUENTE!</td>	<td class=xl75 style='border-left:none'>!ENC2!</td>	<td class=xl77 style='border-left:none'>!AO2!</td>	<td class=xl77 style='border-left:none'>!MC2!</td></tr>"
#End Region 'Clases y variables privadas
    ''' <summary>
    ''' Starts a fresh document: it clears both collections and opens the html and table markup. It
    ''' must run first, because every other Add* method only appends to colHtml.
    ''' </summary>
    Private Function InitHtmlReport()
        Try
            colHtml = New Specialized.StringCollection
            colAssign = New Specialized.NameValueCollection
            colHtml.Add(sHtmlBegin)
            colHtml.Add(sTableBegin)
        Catch ex As Exception
            _Error = ex
        End Try
    End Function
    Private Sub AddTitle(ByVal Title As String)
        'Adds the common header
        Dim veces As String = sTitle
        Try
            veces = veces.Replace("!TITULO!", Title)
            colHtml.Add(veces)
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
        Dim s As String = Me.sDate
        Try
            s = s.Replace("!FECHA!", sDate)
            colHtml.Add(s)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddPoints(ByVal Encharged As String, ByVal Source As String)
        Dim s As String = sPoints
        Try
            s = s.Replace("!PTS!", "PTS")
            s = s.Replace("!PTS_ENCARGADO!", Encharged)
            s = s.Replace("!PTS_FUENTE!", Source)
            colHtml.Add(s)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddInfoTitle(ByVal Info As String)
        Dim s As String = sInfo
        Try
            s = s.Replace("!INFO!", Info)
            colHtml.Add(s)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddHeaders()
        Try
            colHtml.Add(sHeader)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    ''' <summary>
    ''' Emits the rows in the order their numbers were first added to colAssign. Any room
    ''' placeholder still present is replaced with an empty string. For example, if number 4 only
    ''' had room 1 filled, its !ENC2!, !AO2! and !MC2! cells come out empty.
    ''' </summary>
    Private Sub AddAssignments()
        Dim i As Integer
        Try
            For i = 0 To colAssign.Count - 1
                colHtml.Add(colAssign.Item(i).Replace("!ENC1!", "").Replace("!AO1!", "").Replace("!MC1!", "").Replace("!ENC2!", "").Replace("!AO2!", "").Replace("!MC2!", ""))
            Next
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddAssignment_Data(ByVal Number As String, ByVal Title As String, ByVal Source As String)

        Try
            Dim t As String = Title
            Dim LongTit As Boolean = False
            Dim LongFuente As Boolean = False


            ' NameValueCollection returns Nothing for a missing key, so the first call for a
            ' number creates its row. Both this method and AddAssignment_Room do this, so either
            ' one may come first.
            If colAssign.Item(Number) = Nothing Then
                colAssign.Add(Number, sAssignment)
            End If

            sAssign = colAssign.Item(Number)
            ' Replace only acts while the placeholder is still present. When several nodes share a
            ' number, the first node's number text and title stay in the row, and later ones
            ' change nothing.
            colAssign.Item(Number) = colAssign.Item(Number).Replace("!#!", LoadDiscSiglas(Number.ToString))

            ' When the source text equals the title, the source is dropped so the same text is not
            ' shown twice.
            If t = Source Then Source = Nothing

            If t.Length > nMaxTitleLength Then
                LongTit = True
            End If

            ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty string.
            ' A missing FUENTE attribute, which GetAttribute returns as "", therefore counts as no
            ' source.
            If Source <> Nothing Then
                LongFuente = True
                t = t & "</br>" & Source
            End If

            colAssign.Item(Number) = colAssign.Item(Number).Replace("!FUENTE!", t)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    Private Sub AddAssignment_Room(ByVal Number As String, ByVal Room As Integer, ByVal Enc As String, ByVal Help As String, ByVal AO As String, ByVal MC As String)
        Dim EncChar As String = "!ENC1!"
        Dim AOChar As String = "!AO1!"
        Dim MCChar As String = "!MC1!"

        Try
            If colAssign.Item(Number) = Nothing Then
                colAssign.Add(Number, sAssignment)
            End If

            sAssign = colAssign.Item(Number)

            ' A room number above 1 switches to the second room's placeholders. For example, Room
            ' 2 uses !ENC2!, while Room 1 or 0 uses !ENC1!.
            If Room > 1 Then
                EncChar = EncChar.Replace("1", "2")
                AOChar = AOChar.Replace("1", "2")
                MCChar = MCChar.Replace("1", "2")
            End If

            ' A helper name, when present, is placed on a new line under the student's name in the
            ' same cell.
            If Help <> Nothing Then
                colAssign.Item(Number) = colAssign.Item(Number).Replace(EncChar, Enc & "</br> " & Help)
            Else
                colAssign.Item(Number) = colAssign.Item(Number).Replace(EncChar, Enc)
            End If

            ' Each placeholder is replaced once. A second node for the same number and room finds
            ' nothing to replace, so the first node's values stay.
            colAssign.Item(Number) = colAssign.Item(Number).Replace(AOChar, AO)
            colAssign.Item(Number) = colAssign.Item(Number).Replace(MCChar, MC)
        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
    ''' <summary>
    ''' Closes the table and the document. It must come after all weeks have been added.
    ''' </summary>
    Private Sub FinishHtmlReport()
        Try
            colHtml.Add(sTableEnd)
            colHtml.Add(sHtmlEnd)
        Catch ex As Exception
            _Error = ex
        End Try

    End Sub
    ''' <summary>
    ''' Builds the whole report: it opens the document, adds the title, adds one block per child
    ''' element, closes the document and hands the fragments to WriteHtml. Errors inside the helpers
    ''' are only stored in _Error, so generation goes on. An exception that reaches this level
    ''' returns Nothing.
    ''' </summary>
    Function CreateProgram(ByVal xmlProgram As System.Xml.XmlElement) As String
        Try
            InitHtmlReport()
            AddTitle(xmlProgram.GetAttribute("TITULO"))

            Dim xmlWeek As Xml.XmlElement
            ' Each child node is converted to XmlElement. A non-element child, such as a comment,
            ' throws, and the method then returns Nothing.
            For Each xmlWeek In xmlProgram.ChildNodes
                AddWeek(xmlWeek)
                ReleaseMemmory()
            Next

            FinishHtmlReport()

            ' Names of the extra files passed along with the HTML. The template links
            ' stylesheet.css.
            Dim Ext As New Collection

            Ext.Add("stylesheet.css")
            Ext.Add("bg_header.jpg")

            Return WriteHtml(colHtml, Ext, Nothing)
        Catch ex As Exception
            _Error = ex
        End Try
        Return Nothing
    End Function
    Private Sub AddWeek(ByVal Week As System.Xml.XmlElement)
        'Adds an weeks program
        Try

            Dim xmlDiscurso As System.Xml.XmlElement
            Dim xmlPoints As System.Xml.XmlElement
            Dim sFecha As String
            Dim intCount As Integer

            AddSeparator()

            ' The attribute text is converted to Boolean, so it must read "True", "False" or a
            ' number. An empty or missing value throws, and the catch below leaves only the
            ' separator for that week.
            If Week.GetAttribute("VISITA") Then
                sFecha = Fecha(NearWeekDay(Week.GetAttribute("FECHA"), dSchoolVisitDay).ToShortDateString)
            Else
                sFecha = Fecha(Week.GetAttribute("FECHA"))
            End If

            AddDate(sFecha)

            ' Selects the first child whose ID_DIS equals NumPTS ("3"). When there is no such
            ' child, no points row is written.
            xmlPoints = Week.SelectSingleNode("*[@ID_DIS='" & NumPTS.ToString & "']")

            If Not xmlPoints Is Nothing Then
                AddPoints(xmlPoints.GetAttribute("ESTUDIANTE"), xmlPoints.GetAttribute("FUENTE"))
            End If

            ' The same Boolean conversion applies here. A review week shows a single info row
            ' instead of the headers and assignment rows.
            If Week.GetAttribute("REPASO") Then
                AddInfoTitle("Repaso Oral")
            Else
                AddHeaders()
                colAssign = New Specialized.NameValueCollection

                ' Walking the numbers 1 to 10 puts the rows in numeric order whatever the XML
                ' order is. For example, ID_DIS 5 listed before 2 still comes out after 2. Numbers
                ' outside 1 to 10 are never shown.
                For intCount = 1 To 10
                    ' The first predicate leaves out the points entry, so the pass with intCount =
                    ' 3 selects nothing. Nodes sharing a number, such as one per room, merge into
                    ' one row.
                    For Each xmlDiscurso In Week.SelectNodes("*[@ID_DIS !='" & NumPTS.ToString & "' and @ID_DIS='" & intCount.ToString & "']")
                        AddAssignment_Data(xmlDiscurso.GetAttribute("ID_DIS"), xmlDiscurso.GetAttribute("TITULO"), xmlDiscurso.GetAttribute("FUENTE"))
                        ' SALA is converted to Integer here at the call. A missing SALA fails that
                        ' conversion, and the rest of that week is skipped.
                        AddAssignment_Room(xmlDiscurso.GetAttribute("ID_DIS"), xmlDiscurso.GetAttribute("SALA"), xmlDiscurso.GetAttribute("ESTUDIANTE"), xmlDiscurso.GetAttribute("AYUDANTE"), xmlDiscurso.GetAttribute("ASPECTO"), xmlDiscurso.GetAttribute("MARCO"))
                        ReleaseMemmory()
                    Next
                Next

                ' Writes this week's collected rows before colAssign is reset for the next week.
                AddAssignments()
                colAssign = New Specialized.NameValueCollection
            End If

        Catch ex As Exception
            _Error = ex
        End Try
    End Sub
End Class
