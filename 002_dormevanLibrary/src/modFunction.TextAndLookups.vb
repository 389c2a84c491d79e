' Formats free text into fixed-width lines, resolves ids held in the program's XML documents into
' display strings, and picks a student's next aspect to assign. CollectionText and SeparateText
' split text into paragraphs and pass each one to CutText, which breaks lines at word boundaries;
' CutTextHTML applies the same break rule with an HTML line-break tag. The single-record lookups
' query XML_DATA (LoadSheet queries XML_CONFIG) and all write to xmlTMP2, which is not local, so
' each call overwrites it. LoadNextAO chains QuitarSugerenciaAsignada, AOsNoConcluidos and both
' FilterAO overloads over the ASIGNACIONES list in XML_SCHOOL, where the RESET flag set by
' ResetAOStudent changes which assignments the queries count.
Imports System.Xml
Imports System.Windows.Forms

Partial Public Module modFunction

    ''' <summary>
    ''' Returns one Collection item per output line, 1-based as Collection is. Example: "ab" &amp;
    ''' vbLf &amp; "cd" becomes "ab\ncd\n"; the vbLf at position 3 yields Mid(Text,1,3), which is
    ''' "ab" plus its vbLf, and CutText turns it into "ab"; the vbLf at 6 yields "cd". An empty
    ''' paragraph still adds one item that holds only sLeftText, or is empty when no prefix is
    ''' given.
    ''' </summary>
    Public Function CollectionText(ByVal Text As String, ByVal Lenght As Integer, Optional ByVal sLeftText As String = Nothing) As Collection
        Dim Output As New Collection
        Dim sTemp As String
        Dim i As Integer
        Dim a As Integer
        Dim Patrones() As String
        Dim index As Integer

        ' The added vbLf ends the last paragraph so the loop handles it too. CutText puts
        ' sLeftText at the start of each line it returns.
        Text = Text & vbLf
        a = 1
        For i = 1 To Text.Length
            If Mid(Text, i, 1) = vbLf Then
                ' The slice includes the vbLf itself. CutText replaces it with a space and trims,
                ' so it never reaches the output.
                sTemp = Mid(Text, a, i - (a - 1))
                a = i + 1
                sTemp = CutText(sTemp, Lenght, sLeftText)
                ' CutText joins its lines with vbLf, so splitting here gives back the individual
                ' wrapped lines.
                Patrones = sTemp.Split(vbLf)
                For index = 0 To Patrones.Length - 1
                    Output.Add(Patrones.GetValue(index))
                Next
            End If
        Next i
        Return Output
    End Function

    ''' <summary>
    ''' Wraps each paragraph the same way CollectionText does, but joins the pieces back into one
    ''' string with vbLf between them and none after the last.
    ''' </summary>
    Public Function SeparateText(ByVal Text As String, ByVal Lenght As Integer, Optional ByVal sLeftText As String = Nothing) As String
        Dim Output As New Collection
        Dim sTemp As String
        Dim i As Integer
        Dim a As Integer
        Dim Patrones() As String
        Dim index As Integer
        Dim X As Integer

        ' Because the text always ends in vbLf, Output gets at least one item, so the join loop
        ' below always runs at least once.
        Text = Text & vbLf
        a = 1
        For i = 1 To Text.Length
            If Mid(Text, i, 1) = vbLf Then
                sTemp = Mid(Text, a, i - (a - 1))
                a = i + 1
                sTemp = CutText(sTemp, Lenght, sLeftText)
                Patrones = sTemp.Split(vbLf)
                For index = 0 To Patrones.Length - 1
                    Output.Add(Patrones.GetValue(index))
                Next
            End If
        Next i
        ' Reset so the join starts empty. The vbLf goes only between items, e.g. items "ab" and
        ' "cd" give "ab" & vbLf & "cd".
        sTemp = Nothing
        For X = 1 To Output.Count
            sTemp += Output.Item(X)
            If X <> Output.Count Then sTemp += vbLf
        Next
        Return sTemp

    End Function

    ''' <summary>
    ''' Collapses the text to one line and prefixes sLeftText. When the result is longer than
    ''' Lenght, it inserts a break at each index that is a multiple of Lenght, carrying the current
    ''' word on to its next space so words aren't split. Lines is ByRef and goes up by one per
    ''' break, so a caller can read the count; it is not reset here.
    ''' </summary>
    Public Function CutText(ByVal Text As String, ByVal Lenght As Integer, Optional ByVal sLeftText As String = Nothing, Optional ByRef Lines As Integer = Nothing) As String
        Dim i, index As Integer
        Dim Output As String = Nothing
        Dim bNoCut, bSaltar As Boolean
        Dim Other_Index As Integer = Nothing
        'Se eliminan los cambios de línea del texto, por un único caracter
        Dim stext As String

        bNoCut = False : bSaltar = False

        ' vbLf and vbCr each become a space, so a CRLF pair leaves two spaces inside the text;
        ' Trim only removes them at the ends.
        stext = Text.Replace(vbLf, " ").Replace(vbCr, " ").Trim
        stext = sLeftText & stext
        ' Short text is returned without breaks and Lines is left untouched.
        If stext.Length <= Lenght Then Return stext

        For i = 0 To stext.Length - 1 Step 1
            ' Example with "hello world foo" and Lenght 5: i 0-4 copy "hello". At i 5 the
            ' character is a space, so the inner loop exits at once, a break is added, and the For
            ' step moves i to 6, dropping that space. i 6-9 copy "worl". At 10 the inner loop
            ' copies "d", bumps i to 11 and exits on the space, so 11 is skipped too. 12-14 give
            ' "foo", making three lines.
            If EsDivisible(i, Lenght) Then
                For index = i To stext.Length - 1
                    If stext.Substring(index, 1) = " " Then Exit For
                    If index + 1 < stext.Length Then
                        ' A period or comma right after the word stays on this line. Both
                        ' characters are copied, i moves past the first and the For step moves
                        ' past the second, so the next line starts at whatever follows the
                        ' punctuation.
                        If stext.Substring(index + 1, 1) = "." OrElse _
                        stext.Substring(index + 1, 1) = "," Then
                            Output = Output & stext.Substring(index, 2) : i += 1 : Exit For
                        End If
                    End If
                    Output = Output & stext.Substring(index, 1) : i += 1
                Next
                ' Break positions are counted in stext, so the sLeftText added after each break
                ' doesn't count toward the next line's width, and a line runs past Lenght when its
                ' last word is carried on.
                Output = Output & vbLf & sLeftText : Lines += 1
            Else
                Output = Output & stext.Substring(i, 1)
            End If
        Next
        Return Output
    End Function

    ''' <summary>
    ''' True when Num1 is a nonzero multiple of Num2. Zero is excluded so CutText never breaks
    ''' before the first character. Example: (10, 5) is True; (0, 5) and (7, 5) are False.
    ''' </summary>
    Private Function EsDivisible(ByVal Num1 As Integer, ByVal Num2 As Integer) As Boolean
        If Num1 = 0 Then Return False
        If Num1 Mod Num2 = 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Uses the same break rule as CutText with these differences: line ends in the text are kept,
    ''' the joiner is the "&lt;/br&gt;" tag, there is no prefix or line count, and only a period,
    ''' not a comma, is pulled onto the end of a line.
    ''' </summary>
    Public Function CutTextHTML(ByVal Text As String, ByVal Lenght As Integer) As String
        Dim i, index As Integer
        Dim Output As String = Nothing
        Dim bNoCut, bSaltar As Boolean
        Dim Other_Index As Integer = Nothing
        'Se eliminan los cambios de línea del texto, por un único caracter
        Dim stext As String

        bNoCut = False : bSaltar = False

        ' Only surrounding whitespace is removed; unlike in CutText, vbCr and vbLf inside the text
        ' stay in place.
        stext = Text.Trim

        If stext.Length <= Lenght Then Return stext

        For i = 0 To stext.Length - 1 Step 1
            If EsDivisible(i, Lenght) Then
                For index = i To stext.Length - 1
                    If stext.Substring(index, 1) = " " Then Exit For
                    If index + 1 < stext.Length Then
                        If stext.Substring(index + 1, 1) = "." Then
                            Output = Output & stext.Substring(index, 2) : i += 1 : Exit For
                        End If
                    End If
                    Output = Output & stext.Substring(index, 1) : i += 1
                Next
                ' The tag is added even when the carried word reached the end of the text, which
                ' is why a trailing tag is cut off below.
                Output = Output & "</br>"
            Else
                Output = Output & stext.Substring(i, 1)
            End If
        Next

        ' Mid is 1-based, so a start of Length-4 with length 5 reads the last five characters. For
        ' "abc</br>" (8 characters) it reads from 4, finds the tag and keeps the first 3.
        If Mid(Output, Output.Length - 4, 5) = "</br>" Then Output = Mid(Output, 1, Output.Length - 5)
        Return Output.Trim

    End Function

    ''' <summary>
    ''' Lookups of this shape return Nothing for a blank Id and the Id alone when no element in the
    ''' section has that ID. Otherwise they return "Id - NOMBRE", or just NOMBRE when bOnlyName is
    ''' set. On Error Resume Next makes a failing step run on to the next line instead of raising.
    ''' </summary>
    Public Function LoadCategory(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        ' Id goes into the XPath unquoted, so the match is numeric: "7" finds ID="7" and also
        ' ID="07". The node lands in xmlTMP2, whose value holds only until the next lookup
        ' overwrites it.
        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Same pattern as LoadCategory, over the GRUPOS section.
    ''' </summary>
    Public Function LoadGroup(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("GRUPOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Same pattern over DISCURSOS; LoadStudentSpeeches calls it with bOnlyName set.
    ''' </summary>
    Public Function LoadDiscType(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Reads SIGLAS from the same DISCURSOS element that LoadDiscType uses; there is no combined
    ''' "Id - ..." form.
    ''' </summary>
    Public Function LoadDiscSiglas(ByVal Id As String) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            Return xmlTMP2.GetAttribute("SIGLAS")
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Same pattern over SEXOS; LoadStudentSex passes it the student's SEXO value.
    ''' </summary>
    Public Function LoadSex(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("SEXOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Returns the COLOR of a state as text, giving "0" both when the state is missing and when it
    ''' has no COLOR. There is no On Error here, so a failure in the query reaches the caller.
    ''' </summary>
    Public Function LoadStateColor(ByVal Id As String) As String
        If Len(Trim(Id)) = 0 Then Return Nothing
        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTADOS/*[@ID=" & Id & "]")
        If Not xmlTMP2 Is Nothing Then
            ' GetAttribute gives an empty string for a missing attribute, and VB treats that as
            ' equal to Nothing, so both cases return "0".
            If xmlTMP2.GetAttribute("COLOR") = Nothing Then Return "0"
            Return xmlTMP2.GetAttribute("COLOR")
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Same pattern, but it reads the SHEETS section of XML_CONFIG and the NAME attribute instead
    ''' of NOMBRE.
    ''' </summary>
    Public Function LoadSheet(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_CONFIG.DocumentElement.SelectSingleNode("SHEETS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NAME")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NAME")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Same pattern over ESTADOS, the section LoadStateColor also reads.
    ''' </summary>
    Public Function LoadState(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTADOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Builds the full name from NOMBRE and APELLIDOS in the order set by bLastNameFirst, then
    ''' applies the usual bOnlyName rule.
    ''' </summary>
    Public Function LoadStudent(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next
        Dim sTmp As String

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bLastNameFirst Then
                sTmp = xmlTMP2.GetAttribute("APELLIDOS") & " " & xmlTMP2.GetAttribute("NOMBRE")
            Else
                sTmp = xmlTMP2.GetAttribute("NOMBRE") & " " & xmlTMP2.GetAttribute("APELLIDOS")
            End If

            If bOnlyName Then
                Return sTmp
            Else
                Return Id & " - " & sTmp
            End If
        Else
            Return Id
        End If

    End Function

    ''' <summary>
    ''' Returns TELEFONO in parentheses, or an empty string when the student has no phone. When the
    ''' student isn't found no Return runs, so the result is Nothing.
    ''' </summary>
    Public Function LoadStudentPhone(ByVal Id As String) As String
        On Error Resume Next
        Dim sTmp As String

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            sTmp = xmlTMP2.GetAttribute("TELEFONO")
            If sTmp <> "" Then
                sTmp = "(" & sTmp & ")"
            End If
            Return sTmp
        Else
        End If
    End Function

    ''' <summary>
    ''' With OnlyId set it returns just the stored SEXO value; otherwise that value is paired with
    ''' LoadSex's result for it.
    ''' </summary>
    Public Function LoadStudentSex(ByVal Id As String, Optional ByVal OnlyId As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If OnlyId Then
                Return xmlTMP2.GetAttribute("SEXO")
            Else
                ' The left operand and LoadSex's argument both read xmlTMP2 before LoadSex runs
                ' and overwrites it, so the order of this expression matters.
                Return xmlTMP2.GetAttribute("SEXO") & " - " & LoadSex(xmlTMP2.GetAttribute("SEXO"))
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Works like LoadStudentSex but for ID_CAT, resolved through LoadCategory; the same ordering
    ''' around xmlTMP2 applies.
    ''' </summary>
    Public Function LoadStudentCategory(ByVal Id As String, Optional ByVal OnlyId As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If OnlyId Then
                Return xmlTMP2.GetAttribute("ID_CAT")
            Else
                Return _
                xmlTMP2.GetAttribute("ID_CAT") & " - " & _
                LoadCategory(xmlTMP2.GetAttribute("ID_CAT"))
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Lists the names of every speech type linked to the student in DISXESTS, comma separated in
    ''' document order. Id is quoted here, so ID_EST is compared as a string.
    ''' </summary>
    Public Function LoadStudentSpeeches(ByVal Id As String) As String
        On Error Resume Next
        Dim sTmp As String
        Dim xmlNode As Xml.XmlElement

        sTmp = ""

        If Len(Trim(Id)) = 0 Then Return Nothing

        For Each xmlNode In XML_DATA.DocumentElement.SelectNodes("DISXESTS/*[@ID_EST='" & Id & "']")
            sTmp &= LoadDiscType(xmlNode.GetAttribute("ID_DIS"), True) & ", "
        Next
        If sTmp.Length > 0 Then
            ' Drops the final ", ", so "A, B, " becomes "A, B". With no links sTmp stays empty and
            ' the function returns Nothing.
            Return Mid(sTmp, 1, sTmp.Length - 2).Trim
        Else

        End If
    End Function

    ''' <summary>
    ''' Returns the DISXCATS nodes in the document itself, not copies, so changes to them change
    ''' XML_DATA.
    ''' </summary>
    Public Function LoadCategorySpeeches(ByVal Id As String) As Xml.XmlNodeList
        On Error Resume Next
        Return XML_DATA.DocumentElement.SelectNodes("DISXCATS/*[@ID_CAT='" & Id & "']")
    End Function

    ''' <summary>
    ''' Returns DETALLE trimmed, or the Id when the student isn't found.
    ''' </summary>
    Public Function LoadStudentDetail(ByVal Id As String) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            Return xmlTMP2.GetAttribute("DETALLE").Trim
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Reads MESES for a category and defaults to 1 when the category isn't found. The Id is
    ''' quoted, so matching is by exact string, unlike the numeric match in LoadCategory.
    ''' </summary>
    Public Function MesesCategoria(ByVal Id_Categoria) As Integer

        Dim xmlTMP As Xml.XmlElement
        Dim Meses As Integer = 1

        xmlTMP = XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS/*[@ID='" + Id_Categoria + "']")
        If Not xmlTMP Is Nothing Then
            Meses = CInt(xmlTMP.GetAttribute("MESES"))
        End If

        Return Meses
    End Function
    '****para aspectos - Concluidos y terminar asignacion


    Public Function LoadNextAO(ByVal Id As String, ByVal Id_Dis As String) As String
        Dim xmlTmps As Xml.XmlNodeList
        Dim xmlFilter As Xml.XmlElement

        ' Picks the next aspect in three tiers, each narrowed to the children of
        ' xmlAspect(Id_Dis): pending suggestions first, then unconcluded assignments, then aspects
        ' never assigned. It returns the ID of the first surviving node. Because FilterAO swaps in
        ' copies of the filter's children, that ID is the aspect's, not a suggestion's or
        ' assignment's. Nothing means no tier produced a candidate.
        xmlFilter = xmlAspect(Id_Dis)

        ' @FEC_APLICADA='' needs the attribute present and empty, so a suggestion without it isn't
        ' selected. @ID_ASP!='' likewise requires a non-empty aspect.
        xmlTmps = XML_DATA.DocumentElement.SelectNodes("SUGERENCIAS/*[@ID_EST='" + Id + "' and @FEC_APLICADA ='' and @ID_ASP !='']")
        ' Drops suggestions whose aspect already has an assignment in the normal state.
        QuitarSugerenciaAsignada(xmlTmps, Id)

        FilterAO(xmlTmps, xmlFilter)
        If xmlTmps.Count > 0 Then Return xmlTmps.Item(0).Attributes.GetNamedItem("ID").Value

        xmlTmps = AOsNoConcluidos(Id)
        FilterAO(xmlTmps, xmlFilter)
        If xmlTmps.Count > 0 Then Return xmlTmps.Item(0).Attributes.GetNamedItem("ID").Value

        ' This overload ignores the list it is given and rebuilds it from the filter, so the
        ' earlier contents of xmlTmps don't matter.
        FilterAO(Id, xmlTmps, xmlFilter)
        If xmlTmps.Count > 0 Then Return xmlTmps.Item(0).Attributes.GetNamedItem("ID").Value

        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps only items whose ID_ASP has no assignment for this student with ID_ESTADO equal to
    ''' nNormalState, and replaces xmlTmps through ByRef. The survivors are deep copies held by an
    ''' element created in XML_DATA but not appended to it, so edits to them don't reach the
    ''' document.
    ''' </summary>
    Private Sub QuitarSugerenciaAsignada(ByRef xmlTmps As Xml.XmlNodeList, ByVal Id As String)

        Dim i As Integer
        Dim xmlAsignacion As Xml.XmlElement
        Dim xmlNode As Xml.XmlNode
        Dim xmlTmp As Xml.XmlElement

        xmlAsignacion = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")

        xmlTmp = XML_DATA.CreateElement("ASIGNACIONES")

        For i = 0 To xmlTmps.Count - 1
            xmlNode = xmlTmps.Item(i)
            ' ID_ASP is present on each item because LoadNextAO selects only suggestions with a
            ' non-empty one.
            If xmlAsignacion.SelectNodes("*[@ID_EST='" & Id & "' and @ID_ASP='" & xmlNode.Attributes("ID_ASP").Value & "' and @ID_ESTADO='" & nNormalState.ToString.Trim & "']").Count = 0 Then
                xmlTmp.AppendChild(XML_DATA.ImportNode(xmlNode, True))
            End If
        Next
        xmlTmps = xmlTmp.SelectNodes("*")

    End Sub

    ''' <summary>
    ''' Treats the subitem's text as a student Id and overwrites it with that student's
    ''' concluded-aspect list from AOsConcluidos.
    ''' </summary>
    Public Sub AOsConcluidosAsync(ByRef SubItem As ListViewItem.ListViewSubItem)
        Dim arg As String
        arg = AOsConcluidos(SubItem.Text)
        SubItem.Text = arg
    End Sub

    ''' <summary>
    ''' Returns the distinct ID_ASP values of the student's assignments marked CONCLUSION='TRUE',
    ''' comma separated in first-seen order, or "" when there are none. The RESET attribute isn't
    ''' consulted here.
    ''' </summary>
    Public Function AOsConcluidos(ByVal Id As String) As String
        Dim i As Integer
        Dim sTmp As String
        Dim xmlAsignacion As Xml.XmlElement
        Dim xmlNode As Xml.XmlNode
        Dim sID As String

        xmlAsignacion = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")

        sTmp = Nothing
        sID = "*[@ID_EST='" + Id + "' and @CONCLUSION ='TRUE' ]"

        Dim xmlNodes As Xml.XmlNodeList = xmlAsignacion.SelectNodes(sID)

        For i = 0 To xmlNodes.Count - 1
            xmlNode = xmlNodes.Item(i)
            If sTmp = Nothing Then
                sTmp = xmlNode.Attributes("ID_ASP").Value & ","
            Else
                ' Wrapping both sides in commas matches whole values only. Example: sTmp "3,12,"
                ' is searched as ",3,12,". ",1," isn't found there, so 1 is added, while ",12," is
                ' found, so a second 12 is skipped.
                If InStr("," & sTmp, "," & xmlNode.Attributes("ID_ASP").Value & ",", CompareMethod.Binary) = 0 Then
                    sTmp = sTmp & xmlNode.Attributes("ID_ASP").Value & ","
                End If
            End If
        Next

        If sTmp = Nothing Then Return ""
        ' Removes the trailing comma, so "3,12,1," becomes "3,12,1".
        Return Mid(sTmp, 1, sTmp.Length - 1)
    End Function

    ''' <summary>
    ''' Returns copies of the student's assignments that aren't concluded and aren't in the normal
    ''' state, leaving out any whose aspect has a concluded assignment. Several assignments for the
    ''' same aspect can all appear.
    ''' </summary>
    Private Function AOsNoConcluidos(ByVal Id As String) As XmlNodeList
        Dim i As Integer
        Dim sID As String
        Dim xmlAsignacion As Xml.XmlElement
        Dim xmlElement As Xml.XmlElement
        Dim xmlNode As Xml.XmlNode
        Dim bCheck As Boolean

        xmlAsignacion = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        bCheck = False
        xmlElement = xmlAsignacion.SelectSingleNode("*[@ID_EST='" + Id + "']")
        If xmlElement Is Nothing Then GoTo ejec2
        ' GetAttribute returns an empty string, not Nothing, for a missing attribute, so the
        ' second test is the one that decides. Only the first assignment found is checked, and its
        ' RESET value sets the query for all of them.
        If Not xmlElement.GetAttribute("RESET") Is Nothing AndAlso _
            Not xmlElement.GetAttribute("RESET") = Nothing Then
            bCheck = True
            ' In reset mode only assignments with RESET='FALSE' count, so the ones ResetAOStudent
            ' marked TRUE are ignored.
            sID = "*[@ID_EST='" + Id + "' and @CONCLUSION ='FALSE' and @ID_ESTADO!='" + nNormalState.ToString.Trim + "' and @RESET = 'FALSE']"
            GoTo ejec
        End If
ejec2:
        ' Reached when the student has no assignments or the first one has no RESET value.
        sID = "*[@ID_EST='" + Id + "' and @CONCLUSION ='FALSE' and @ID_ESTADO!='" + nNormalState.ToString.Trim + "']"
ejec:
        ' Devolver las asignaciones no concluidas
        Dim xmlNodes As Xml.XmlNodeList = _
        xmlAsignacion.SelectNodes(sID)

        xmlElement = XML_DATA.CreateElement("ASIGNACIONES")

        For i = 0 To xmlNodes.Count - 1
            xmlNode = xmlNodes.Item(i)
            If bCheck Then
                ' Mirrors the selection above: in reset mode a conclusion counts only if its own
                ' RESET is 'FALSE'.
                If xmlAsignacion.SelectNodes("*[@ID_EST='" + Id + "' and @ID_ASP='" + xmlNode.Attributes("ID_ASP").Value + "' and @CONCLUSION ='TRUE' and @RESET='FALSE']").Count = 0 Then _
                    xmlElement.AppendChild(XML_DATA.ImportNode(xmlNode, True))
            Else
                If xmlAsignacion.SelectNodes("*[@ID_EST='" + Id + "' and @ID_ASP='" + xmlNode.Attributes("ID_ASP").Value + "' and @CONCLUSION ='TRUE']").Count = 0 Then _
                    xmlElement.AppendChild(XML_DATA.ImportNode(xmlNode, True))
            End If
        Next
        Return xmlElement.SelectNodes("*")
    End Function

    ''' <summary>
    ''' True when the student has a concluded assignment for Id_AO. As in AOsNoConcluidos, a RESET
    ''' value on the student's first assignment limits the search to assignments with RESET='FALSE'.
    ''' </summary>
    Public Function AspectoConcluido(ByVal Id_Est As String, ByVal Id_AO As String) As Boolean
        Dim sID As String
        Dim xmlAsignacion As Xml.XmlElement
        Dim xmlElement As Xml.XmlElement
        Dim xmlNodes As XmlNodeList

        xmlAsignacion = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")

        xmlElement = xmlAsignacion.SelectSingleNode("*[@ID_EST='" + Id_Est + "']")
        If xmlElement.GetAttribute("RESET") Is Nothing OrElse _
            xmlElement.GetAttribute("RESET") = Nothing Then
            sID = "*[@ID_EST='" + Id_Est + "' and @ID_ASP='" + Id_AO + "' and (@CONCLUSION='TRUE')]"
        Else
            sID = "*[@ID_EST='" + Id_Est + "' and @ID_ASP='" + Id_AO + "' and (@CONCLUSION='TRUE')  and @RESET = 'FALSE']"
        End If

        xmlNodes = xmlAsignacion.SelectNodes(sID)

        If xmlNodes.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Sets RESET="TRUE" on every assignment of the student. After this the RESET-aware queries
    ''' skip them, so aspects concluded before the reset no longer count as done. Only the in-memory
    ''' XML_SCHOOL document is changed here.
    ''' </summary>
    Public Sub ResetAOStudent(ByVal Id As String)
        Dim xmlAsignacion As Xml.XmlElement
        Dim xmlElement As Xml.XmlElement

        xmlAsignacion = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        For Each xmlElement In xmlAsignacion.SelectNodes("*[@ID_EST='" + Id + "']")
            xmlElement.SetAttribute("RESET", "TRUE")
        Next
    End Sub

    ''' <summary>
    ''' Maps each item's ID_ASP to the filter child with that ID and returns copies of those
    ''' children in the list's order; items with no matching child are dropped. Example: ID_ASP
    ''' values 4, 9, 4 with filter children 4 and 7 give copies of 4 and 4.
    ''' </summary>
    Private Sub FilterAO(ByRef xmlList As Xml.XmlNodeList, _
    ByVal xmlFilter As Xml.XmlElement)

        Dim i As Integer
        Dim xmlNode As Xml.XmlElement
        Dim xmlTmp As Xml.XmlElement

        xmlTmp = XML_DATA.CreateElement("SUGERENCIAS")

        For i = 0 To xmlList.Count - 1
            xmlNode = xmlFilter.SelectSingleNode("*[@ID='" & xmlList.Item(i).Attributes.GetNamedItem("ID_ASP").Value & "']")
            If Not xmlNode Is Nothing Then
                xmlTmp.AppendChild(XML_DATA.ImportNode(xmlNode, True))
            End If
        Next
        xmlList = xmlTmp.SelectNodes("*")
    End Sub

    ''' <summary>
    ''' Returns copies of the filter's children, in their order, for which the student has no
    ''' assignment at all; in reset mode an assignment counts only if its RESET is 'FALSE'. Before
    ''' each query, the !ID! placeholder in sFilter is replaced with the child's ID.
    ''' </summary>
    Private Sub FilterAO(ByVal Id_Est As String, ByRef xmlList As XmlNodeList, _
        ByVal xmlFilter As Xml.XmlElement)
        Dim sFilter As String
        Dim sTmp As String
        Dim xmlElement As Xml.XmlElement
        Dim xmlTmp As Xml.XmlElement
        Dim xmlNode As Xml.XmlElement
        xmlTmp = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        xmlElement = xmlTmp.SelectSingleNode("*[@ID_EST='" + Id_Est + "']")
        If xmlElement Is Nothing Then GoTo ejec2
        If Not xmlElement.GetAttribute("RESET") Is Nothing AndAlso _
            Not xmlElement.GetAttribute("RESET") = Nothing Then
            sFilter = "*[@ID_EST='" + Id_Est + "' and @ID_ASP='!ID!' and @RESET = 'FALSE']"
            GoTo ejec
        End If
ejec2:
        sFilter = "*[@ID_EST='" + Id_Est + "' and @ID_ASP='!ID!']"
ejec:
        xmlElement = XML_DATA.CreateElement("ASPXESTS")

        For Each xmlNode In xmlFilter.ChildNodes
            sTmp = sFilter.Replace("!ID!", xmlNode.GetAttribute("ID"))
            If xmlTmp.SelectNodes(sTmp).Count = 0 Then
                xmlElement.AppendChild(XML_DATA.ImportNode(xmlNode, True))
            End If
        Next
        xmlList = xmlElement.SelectNodes("*")
    End Sub


    ''' <summary>
    ''' Same lookup pattern over ASPECTOS.
    ''' </summary>
    Public Function LoadAspect(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("ASPECTOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Same pattern over MARCOS, except that a blank Id returns an empty string rather than
    ''' Nothing.
    ''' </summary>
    Public Function LoadMarc(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Id = String.Empty Then Return ""

        If Len(Trim(Id)) = 0 Then Return ""

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("MARCOS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

    ''' <summary>
    ''' Reads CANTIDAD from the matching DISCURSOS element; when no element has that ID, the input
    ''' itself comes back.
    ''' </summary>
    Public Function LoadDisCant(ByVal TypeDisc As String) As String
        ' Devuelve la cantidad de discursos que puede tener un estudiante

        On Error Resume Next

        If Len(Trim(TypeDisc)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID=" & TypeDisc & "]")

        If Not xmlTMP2 Is Nothing Then
            Return xmlTMP2.GetAttribute("CANTIDAD")
        Else
            Return TypeDisc
        End If
    End Function

    ''' <summary>
    ''' Same pattern over TIPO_NOTAS.
    ''' </summary>
    Public Function LoadNoteType(ByVal Id As String, Optional ByVal bOnlyName As Boolean = False) As String
        On Error Resume Next

        If Len(Trim(Id)) = 0 Then Return Nothing

        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("TIPO_NOTAS/*[@ID=" & Id & "]")

        If Not xmlTMP2 Is Nothing Then
            If bOnlyName Then
                Return xmlTMP2.GetAttribute("NOMBRE")
            Else
                Return Id & " - " & xmlTMP2.GetAttribute("NOMBRE")
            End If
        Else
            Return Id
        End If
    End Function

End Module
