' Validates and looks up students' speaking assignments held in two shared XML documents:
' XML_SCHOOL, with assignments under ASIGNACIONES and programs under PROGRAMAS, and XML_DATA, with
' student-to-speech links under DISXESTS, students under ESTUDIANTES and past records under
' HISTASIG. The Valida functions return True when a choice is acceptable and False when it repeats
' an earlier one, and a popup gives the reason only when bMSG is True. LoadLastSpeech finds a
' student's latest assignment across three sources; ValidaDiscursoEstudiante and LoadNextSelection
' both depend on it. The string helpers at the end split the "ID;name" and "id - text" strings
' that these lists produce.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Collections.Specialized

Partial Public Module modFunction
    ''' <summary>
    ''' Returns True unless the student already has an entry for this aspect marked
    ''' CONCLUSION='TRUE'. Nota is the student's first assignment in document order, and its RESET
    ''' attribute decides whether reset entries are ignored. GetAttribute yields an empty string for
    ''' a missing attribute, so the Nothing test and the empty test both cover a missing RESET.
    ''' </summary>
    Public Function ValidaAspectoEstudiante(ByVal Id_Est As String, ByVal Id_Asp As String, Optional ByVal bMSG As Boolean = True) As Boolean
        On Error Resume Next
        Dim Notify As melteLix.dormevanNotify
        Dim sPath As String
        Dim Nota As XmlElement
        Dim Conclusion As XmlElement
        ' Obtener la nota
        With CType(XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES"), XmlElement)
            Nota = CType(.SelectSingleNode("*[@ID_EST='" & Id_Est & "']"), XmlElement)
            ' Obtener la conclusion
            If Nota.GetAttribute("RESET") Is Nothing OrElse Nota.GetAttribute("RESET") = vbNullString Then
                ' When the first record has no RESET, any concluded entry for this student and
                ' aspect blocks the assignment.
                sPath = "ASIGNACIONES/*[@ID_EST='" & Id_Est & "' and @ID_ASP='" & Id_Asp & "' and @CONCLUSION='TRUE']"
            Else
                ' When a RESET is present, only concluded entries with RESET='FALSE' count, so
                ' concluded entries that were reset no longer block the aspect.
                sPath = "ASIGNACIONES/*[@ID_EST='" & Id_Est & "' and @ID_ASP='" & Id_Asp & "' and @CONCLUSION='TRUE' and @RESET = 'FALSE']"
            End If
            ' The path starts with ASIGNACIONES, so it is evaluated from XML_SCHOOL's root and not
            ' from the element in the With block.
            Conclusion = CType(XML_SCHOOL.DocumentElement.SelectSingleNode(sPath), XmlElement)
            ' No concluded entry was found, so the aspect may be assigned and no popup is shown.
            If Conclusion Is Nothing Then
                Return True
            End If
            If bMSG Then
                Notify = New melteLix.dormevanNotify
                Notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
                Notify.HeaderColor = System.Drawing.Color.SteelBlue
                Notify.BackColor = System.Drawing.Color.LightSteelBlue
                Notify.IconDisplay = melteLix.Funciones.eIconDisplay.eInformation
                Notify.Show("Atención!", "Se ha escogido un AO que ya ha sido cumplido por el estudiante." & vbLf & "Asegurese de que realmente desea volverle a asignar el aspecto." & vbLf & "Para ello puede consultar el seguimiento del estudiante.", nShowPopupTime)
            End If
            ' False is returned whether or not the popup was shown; bMSG controls only the
            ' message.
            Return False
        End With
    End Function

    ' SUB : ShowMessage
    ' DESC: Muestra un mensaje con el control dormevanNotify
    Public Sub ShowMessage(ByVal Title As String, ByVal Text As String, ByVal Time As Integer)
        ' Any failure while building or showing the popup is skipped, so callers never get an
        ' exception from this Sub.
        On Error Resume Next
        Dim Notify As melteLix.dormevanNotify

        Notify = New melteLix.dormevanNotify
        Notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
        Notify.HeaderColor = System.Drawing.Color.SteelBlue
        Notify.BackColor = System.Drawing.Color.LightSteelBlue
        ' Unlike the validation popups, this one shows no icon and takes its duration from Time
        ' through DisplayTime instead of passing it to Show.
        Notify.IconDisplay = melteLix.Funciones.eIconDisplay.eNone
        Notify.DisplayTime = Time
        Notify.Text = Text
        Notify.Title = Title
        Notify.Show()
        ReleaseMemmory()
    End Sub

    ''' <summary>
    ''' Returns False when Id_Dis equals the speech type of the student's latest assignment, as
    ''' LoadLastSpeech reports it through its ByRef Id_Type, and True otherwise.
    ''' </summary>
    Public Function ValidaDiscursoEstudiante(ByVal Id_Est As String, ByVal Id_Dis As String, Optional ByVal bMSG As Boolean = True) As Boolean
        On Error Resume Next
        Dim nDis_Id As String
        Dim Notify As melteLix.dormevanNotify
        Dim Nodes_Discursos As XmlNodeList
        Dim ls_mensaje As String
        Dim i As Integer

        ' Each DISXESTS child linked to this student stands for one speech type the student can be
        ' given.
        Nodes_Discursos = XML_DATA.DocumentElement.SelectNodes("DISXESTS/*[@ID_EST='" + Id_Est + "']")
        ls_mensaje = vbNullString
        ' A student linked to at most one speech type is accepted without looking at the history.
        If Nodes_Discursos.Count <= 1 Then
            Return True
        End If
        ' nDis_Id is filled by reference with the ID_DIS of the latest assignment; the code string
        ' that LoadLastSpeech returns is discarded here.
        LoadLastSpeech(Id_Est, nDis_Id)
        If Id_Dis = nDis_Id Then
            If bMSG Then
                If Nodes_Discursos.Count > 0 Then
                    ls_mensaje = ls_mensaje + vbLf + vbLf + "Discursos: "
                    ' Each link adds the text LoadDiscSiglas returns plus a comma. For two links
                    ' whose texts are A and B, the message ends "Discursos: A,B," at this point.
                    For i = 0 To Nodes_Discursos.Count - 1
                        ls_mensaje = ls_mensaje + LoadDiscSiglas(Nodes_Discursos.Item(i).Attributes("ID_DIS").Value) + ","
                    Next
                    ' Drops the trailing comma, so the example above becomes "Discursos: A,B".
                    ls_mensaje = Mid(ls_mensaje, 1, ls_mensaje.Length - 1)
                End If

                Notify = New melteLix.dormevanNotify
                Notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
                Notify.IconDisplay = melteLix.Funciones.eIconDisplay.eHand
                Notify.HeaderColor = System.Drawing.Color.SteelBlue
                Notify.BackColor = System.Drawing.Color.LightSteelBlue
                Notify.Show("Atención!", "Ha escogido el mismo tipo de discurso que la última asignación." + vbLf + "Asegurese que realmente desea volverle a dar el mismo tipo de discurso." + ls_mensaje, nShowPopupTime)
            End If
            ' A repeated speech type returns False even when bMSG suppresses the popup.
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns False when the same aspect ID appears on more than one assignment with the given
    ''' date, and True otherwise.
    ''' </summary>
    Public Function ValidaAOEscuela(ByVal Fecha As String, Optional ByVal bMSG As Boolean = True) As Boolean
        On Error Resume Next
        Dim ND_AspectoEstudiante As XmlElement
        Dim Mensaje As String = Nothing
        Dim sAOList As SortedList
        Dim bResult As Boolean

        bResult = True
        sAOList = New SortedList
        ' FECHA is compared as text, so Fecha must match the stored format exactly. Entries with
        ' an empty or missing ID_ASP are excluded, so several assignments without an aspect are
        ' not counted as duplicates.
        For Each ND_AspectoEstudiante In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@FECHA='" & Fecha & "' and @ID_ASP !='']")
            ' The SortedList indexer returns Nothing for an absent key. With aspects 5, 7 and 5 on
            ' one date, the third lookup finds key 5, so bResult becomes False and the loop stops.
            If sAOList(ND_AspectoEstudiante.GetAttribute("ID_ASP")) Is Nothing Then
                sAOList.Add(ND_AspectoEstudiante.GetAttribute("ID_ASP"), ND_AspectoEstudiante.GetAttribute("ID_ASP"))
            Else
                bResult = False
                Exit For
            End If
        Next
        If Not bResult Then
            If bMSG Then
                Dim notify As melteLix.dormevanNotify

                notify = New melteLix.dormevanNotify
                notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
                notify.IconDisplay = melteLix.Funciones.eIconDisplay.eCaution
                notify.HeaderColor = System.Drawing.Color.SteelBlue
                notify.BackColor = System.Drawing.Color.LightSteelBlue
                notify.Show("Cuidado!", "La escuela de esta semana incluye la calificación del mismo aspecto de oratoria en discursos diferentes.", nShowPopupTime)
            End If
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Returns the FECHA of the last ASIGNACIONES child in document order, converted to Date. When
    ''' there are no assignments, Return Nothing yields Date's default value, the minimum date.
    ''' </summary>
    Public Function LoadLastSpeechDate() As Date
        Dim FechaUltDiscurso, FechaUltAyuda As Date
        Dim Cursor, Cursor2 As XmlNodeList

        Cursor = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*")
        Cursor2 = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*")
        Dim Id_Dis As String = Nothing

        ' At least one list has entries; the Else of this If returns the empty date.
        If Cursor.Count > 0 OrElse Cursor2.Count > 0 Then
            If Cursor.Count > 0 AndAlso Cursor2.Count > 0 Then
                FechaUltDiscurso = CType(Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value, Date)
                FechaUltAyuda = CType(Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value, Date)
                ' The dates are compared with a strict greater-than, so equal last dates send
                ' control to AYUDA.
                If FechaUltDiscurso > FechaUltAyuda Then
                    GoTo DISCURSO
                Else
                    GoTo AYUDA
                End If
            Else
                If Cursor.Count > 0 Then
                    GoTo DISCURSO
                Else
                    GoTo AYUDA
                End If
            End If
DISCURSO:
            ' The DISCURSO path returns the date only when a PROGRAMAS entry matches the
            ' assignment's ID_PRO and FECHA; otherwise it returns the empty date.
            If Not XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[(@ID='" & Cursor.Item(Cursor.Count - 1).Attributes("ID_PRO").Value & "' and @FECHA='" & Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value & "')]") Is Nothing Then
                Return CType(Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value, Date)
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

AYUDA:
        ' The AYUDA path returns the last entry's date without checking PROGRAMAS.
        Return CType(Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value, Date)
    End Function

    ''' <summary>
    ''' Returns up to nSelected strings "ID;name;last code - last date" for candidate students, in
    ''' ascending order of the date of their last assignment. LoadInString and LoadID can take these
    ''' strings apart.
    ''' </summary>
    Public Function LoadNextSelection(Optional ByVal Id_Dis As String = "", Optional ByVal Room As String = "", Optional ByVal nSelected As Integer = 1, Optional ByVal Sexo As String = "3") As StringCollection
        Dim NodeList As XmlNodeList
        Dim aAttributos As XmlAttribute
        Dim i As Integer
        Dim sItem As String
        Dim FechaUltSemana As String
        Dim UltimaAyuda As String
        Dim Selections As String
        Dim List As XmlElement
        Dim oSortedXML As SortedXML
        Dim DataList As XmlDocument
        Dim Node As XmlNode
        Dim Element As XmlElement
        Dim Items As New StringCollection

        List = XML_DATA.CreateElement("LISTA")
        ' With Id_Dis set, the candidates are DISXESTS links for that speech type. Any Room other
        ' than "0", including the default empty string, also keeps only links with that SALA or
        ' SALA '0'. Without Id_Dis, every student whose ID_CAT differs from nDisableCategory is a
        ' candidate.
        If Id_Dis <> "" Then
            If Room <> "0" Then
                Selections = "DISXESTS/*[@ID_DIS='" & Id_Dis & "' and (@SALA ='" & Room & "'" & "or @SALA ='0') ]"
            Else
                Selections = "DISXESTS/*[@ID_DIS='" & Id_Dis & "']"
            End If
        Else
            Selections = "ESTUDIANTES/*[@ID_CAT !='" & nDisableCategory.ToString.Trim & "']"
        End If
        NodeList = XML_DATA.DocumentElement.SelectNodes(Selections)
        For Each Node In NodeList
            ' Student elements carry ID instead of ID_EST. An ID_EST copy is appended to the node
            ' in XML_DATA itself, so later code reads a single attribute name for both kinds of
            ' node.
            If Node.Attributes("ID_EST") Is Nothing Then
                aAttributos = XML_DATA.CreateAttribute("ID_EST")
                aAttributos.Value = Node.Attributes("ID").Value
                Node.Attributes.Append(aAttributos)
            End If
            'Filtramos alumnos por sexo
            If Sexo <> "3" AndAlso LoadStudentSex(Node.Attributes("ID_EST").Value, True) <> Sexo Then Continue For
            ' ImportNode makes a deep copy, so the annotations added below change List and not the
            ' XML_DATA nodes.
            List.AppendChild(XML_DATA.ImportNode(Node, True))
        Next
        ReleaseMemmory()
        For Each Element In List.ChildNodes
            Element.SetAttribute("NOMBRE", LoadStudent(Element.GetAttribute("ID_EST"), True))
            ' LoadLastSpeech returns the last assignment code, such as a speech abbreviation, a
            ' dot and the room, and sets FechaUltSemana by reference to that assignment's date.
            UltimaAyuda = LoadLastSpeech(Element.GetAttribute("ID_EST"), , FechaUltSemana)
            Element.SetAttribute("ULT_FECHA", FechaUltSemana)
            Element.SetAttribute("ULT_ASIG", UltimaAyuda)
        Next
        ReleaseMemmory()
        oSortedXML = New SortedXML
        ' The list is reloaded as its own SortedXML document so that it can be sorted with a Date
        ' comparison on ULT_FECHA.
        oSortedXML.LoadXml(List.OuterXml)
        oSortedXML.Sort(oSortedXML.DocumentElement, New SortedXML.TAXSNodeAttribute(Of Date)("ULT_FECHA", SortedXML.SortType.Ascending))
        DataList = oSortedXML.Clone()
        Items = New StringCollection
        i = 0
        For Each Element In DataList.SelectNodes("*/*")
            sItem = Element.GetAttribute("ID_EST") & ";" & Element.GetAttribute("NOMBRE") & ";" & Element.GetAttribute("ULT_ASIG") & " - " & Element.GetAttribute("ULT_FECHA")
            Items.Add(sItem)
            i = i + 1
            ' i is incremented before this test. With nSelected 1 only the first entry is
            ' returned; with 0 or a negative value the test never matches and every candidate is
            ' returned.
            If i = nSelected Then
                Exit For
            End If
        Next
        ReleaseMemmory()
        Return Items
    End Function

    ''' <summary>
    ''' Copies every node in the list into a new LIST element created by XML_DATA but not attached
    ''' to it.
    ''' </summary>
    Private Function NodeListToElement(ByVal xmlNodeList As System.Xml.XmlNodeList) As System.Xml.XmlElement
        Dim Node As System.Xml.XmlNode
        Dim Element As System.Xml.XmlElement

        Element = XML_DATA.CreateElement("LIST")
        For Each Node In xmlNodeList
            Element.AppendChild(XML_DATA.ImportNode(Node, True))
        Next
        Return Element
    End Function

    Private Function ElementToNodeList(ByVal xmlElement As System.Xml.XmlElement) As System.Xml.XmlNodeList
        ' Returns only the element children, because "*" matches no text or comment nodes.
        Return xmlElement.SelectNodes("*")
    End Function

    ''' <summary>
    ''' Returns a code of the form abbreviation.room for the student's most recent assignment,
    ''' chosen from three sources: ASIGNACIONES entries where the student is ID_EST, entries where
    ''' the student is ID_AYU, and HISTASIG records in XML_DATA. Id_Type receives the speech type
    ''' and LastDate the date, both by reference.
    ''' </summary>
    Public Function LoadLastSpeech(ByVal Id_Est As String, Optional ByRef Id_Type As String = Nothing, Optional ByRef LastDate As String = Nothing) As String
        Dim oSortedXML As SortedXML
        Dim Cursor As XmlNodeList
        Dim Cursor2 As XmlNodeList
        Dim CursorHistorico As XmlNodeList
        Dim ND_TipoDis As XmlElement
        Dim Discurso_ID As String
        Dim FechaUltimaAsignacion As Date
        Dim FechaUltimaAyuda As Date
        Dim FechaUltimoHistorico As Date
        Dim i As Integer

        ' Any error jumps to Salir and returns Discurso_ID as it stands at that moment.
        On Error GoTo Salir
        oSortedXML = New SortedXML
        ' Sorting a copy loaded from OuterXml leaves XML_SCHOOL unchanged, and the ascending FECHA
        ' order makes the last node of each cursor the latest date.
        oSortedXML.LoadXml(XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES").OuterXml)
        oSortedXML.Sort(oSortedXML.DocumentElement, New SortedXML.TAXSNodeAttribute(Of Date)("FECHA", SortedXML.SortType.Ascending))
        ' When bAOFP_Ult is False, only entries with a non-empty SALA count as the student's own
        ' assignments.
        If bAOFP_Ult Then
            Cursor = oSortedXML.SelectNodes("ASIGNACIONES/*[(@ID_EST='" & Id_Est & "')]")
        Else
            Cursor = oSortedXML.SelectNodes("ASIGNACIONES/*[(@ID_EST='" & Id_Est & "' and @SALA !='')]")
        End If
        Dim oSortedXML2 As SortedXML = New SortedXML
        oSortedXML2.LoadXml(XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES").OuterXml)
        oSortedXML2.Sort(oSortedXML2.DocumentElement, New SortedXML.TAXSNodeAttribute(Of Date)("FECHA", SortedXML.SortType.Ascending))
        Cursor2 = oSortedXML2.SelectNodes("ASIGNACIONES/*[(@ID_AYU='" & Id_Est & "')]")
        Dim dataList As SortedXML = New SortedXML
        dataList.LoadXml(XML_DATA.DocumentElement.SelectSingleNode("HISTASIG").OuterXml)
        dataList.Sort(dataList.DocumentElement, New SortedXML.TAXSNodeAttribute(Of Date)("FECHA", SortedXML.SortType.Ascending))
        CursorHistorico = dataList.SelectNodes("HISTASIG/*[(@ID_EST='" & Id_Est & "')]")
        Discurso_ID = Nothing
        Id_Type = Nothing
        LastDate = Nothing
        ' Dates of sources with no entries stay at Date's minimum, so they win only if every
        ' source is empty. For example, a student with only helper records leaves the other two at
        ' the minimum, and the AYUDA test passes.
        If Cursor.Count > 0 OrElse Cursor2.Count > 0 OrElse CursorHistorico.Count > 0 Then
            If Cursor.Count > 0 Then FechaUltimaAsignacion = Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value
            If Cursor2.Count > 0 Then FechaUltimaAyuda = Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value
            If CursorHistorico.Count > 0 Then FechaUltimoHistorico = CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value
            ' The tests run in the order main, helper, history with >=, so on equal dates a main
            ' assignment wins over a helper record, and a helper record wins over history.
            If FechaUltimaAsignacion >= FechaUltimaAyuda AndAlso FechaUltimaAsignacion >= FechaUltimoHistorico Then GoTo DISCURSO
            If FechaUltimaAyuda >= FechaUltimaAsignacion AndAlso FechaUltimaAyuda >= FechaUltimoHistorico Then GoTo AYUDA
            If FechaUltimoHistorico >= FechaUltimaAsignacion AndAlso FechaUltimoHistorico >= FechaUltimaAyuda Then GoTo HISTORICO
        End If
' Reached when no source has records, or on an error; with no records the result is Nothing and
' Id_Type and LastDate are also Nothing.
Salir:
        Return Discurso_ID
DISCURSO:
        'INICIO
        For i = Cursor.Count - 1 To 1 Step -1
            If Cursor.Item(i).Attributes("ID_PRO").Value <> Nothing Then
                Exit For
            End If
        Next
        ' LastDate always comes from the latest entry, even when the program lookup uses an
        ' earlier entry i.
        LastDate = Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value
        ' The PROGRAMAS entry with entry i's ID_PRO and FECHA supplies the speech type ID_DIS.
        ND_TipoDis = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[(@ID='" & Cursor.Item(i).Attributes("ID_PRO").Value & "' and @FECHA='" & Cursor.Item(i).Attributes("FECHA").Value & "')]")
        If Not ND_TipoDis Is Nothing Then
            Id_Type = ND_TipoDis.GetAttribute("ID_DIS")
            ' If LoadDiscSiglas returns X for the type and the latest SALA is 2, the result is
            ' "X.2".
            Discurso_ID = LoadDiscSiglas(ND_TipoDis.GetAttribute("ID_DIS")) & "." & Cursor.Item(Cursor.Count - 1).Attributes("SALA").Value
        Else
            ' Without a matching program, Id_Type stays Nothing and the code is only a dot and the
            ' room, such as ".2".
            Discurso_ID = "." & Cursor.Item(Cursor.Count - 1).Attributes("SALA").Value
        End If
        'FIN
        Return Discurso_ID
AYUDA:
        ' As a helper, the student is reported with speech type nHelpSpeech and the room of the
        ' latest helper entry.
        Id_Type = nHelpSpeech.ToString
        LastDate = Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value
        Discurso_ID = LoadDiscSiglas(nHelpSpeech.ToString) & "." & Cursor2.Item(Cursor2.Count - 1).Attributes("SALA").Value
        Return Discurso_ID
HISTORICO:
        ' Looks up the latest history record again in XML_DATA by its ID_EST and FECHA to read
        ' ID_DIS. The room is always reported as 1. If no record matches, all outputs stay
        ' Nothing.
        ND_TipoDis = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG/*[(@ID_EST='" & CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("ID_EST").Value & "' and @FECHA='" & CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value & "')]")
        If Not ND_TipoDis Is Nothing Then
            Id_Type = ND_TipoDis.GetAttribute("ID_DIS")
            LastDate = CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value
            Discurso_ID = LoadDiscSiglas(ND_TipoDis.GetAttribute("ID_DIS")) & ".1"
            Return Discurso_ID
        End If
        Return Discurso_ID
    End Function

    ''' <summary>
    ''' Gives the same kind of result as LoadLastSpeech, but the cursors are read straight from
    ''' XML_SCHOOL and XML_DATA, so "last" means last in document order and not latest by date.
    ''' </summary>
    Public Function LoadLastSpeech_old(ByVal Id_Est As String, Optional ByRef Id_Type As String = Nothing, Optional ByRef LastDate As String = Nothing) As String
        Dim oSortedXML As SortedXML
        Dim Cursor As XmlNodeList
        Dim Cursor2 As XmlNodeList
        Dim CursorHistorico As XmlNodeList
        Dim ND_TipoDis As XmlElement
        Dim Discurso_ID As String
        Dim FechaUltimaAsignacion As Date
        Dim FechaUltimaAyuda As Date
        Dim FechaUltimoHistorico As Date
        Dim i As Integer

        On Error GoTo Salir
        oSortedXML = New SortedXML
        oSortedXML.LoadXml(XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES").OuterXml)
        oSortedXML.Sort(oSortedXML.DocumentElement, New SortedXML.TAXSNodeAttribute(Of Date)("FECHA", SortedXML.SortType.Ascending))
        Cursor = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[(@ID_EST='" & Id_Est & "')]")
        Cursor2 = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[(@ID_AYU='" & Id_Est & "')]")
        CursorHistorico = XML_DATA.DocumentElement.SelectNodes("HISTASIG/*[(@ID_EST='" & Id_Est & "')]")
        Discurso_ID = Nothing
        Id_Type = Nothing
        LastDate = Nothing
        If Cursor.Count > 0 OrElse Cursor2.Count > 0 OrElse CursorHistorico.Count > 0 Then
            ' Dates are compared only when all three sources have entries. Otherwise the first
            ' non-empty source in the order main, helper, history is chosen, whatever its date.
            If Cursor.Count > 0 AndAlso Cursor2.Count > 0 And CursorHistorico.Count > 0 Then
                FechaUltimaAsignacion = Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value
                FechaUltimaAyuda = Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value
                FechaUltimoHistorico = CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value
                If FechaUltimaAsignacion >= FechaUltimaAyuda AndAlso FechaUltimaAsignacion >= FechaUltimoHistorico Then GoTo DISCURSO
                If FechaUltimaAyuda >= FechaUltimaAsignacion AndAlso FechaUltimaAyuda >= FechaUltimoHistorico Then GoTo AYUDA
                If FechaUltimoHistorico >= FechaUltimaAsignacion AndAlso FechaUltimoHistorico >= FechaUltimaAyuda Then GoTo HISTORICO
            Else
                If Cursor.Count > 0 Then
                    GoTo DISCURSO
                End If
                If Cursor2.Count > 0 Then
                    GoTo AYUDA
                End If
                If CursorHistorico.Count > 0 Then
                    GoTo HISTORICO
                End If
            End If
        End If
Salir:
        Return Discurso_ID
DISCURSO:
        'INICIO
        For i = Cursor.Count - 1 To 1 Step -1
            If Cursor.Item(i).Attributes("ID_PRO").Value <> Nothing Then
                Exit For
            End If
        Next
        ' Unlike LoadLastSpeech, LastDate and the code are set only when the program is found;
        ' otherwise every output remains Nothing.
        ND_TipoDis = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[(@ID='" & Cursor.Item(i).Attributes("ID_PRO").Value & "' and @FECHA='" & Cursor.Item(i).Attributes("FECHA").Value & "')]")
        If Not ND_TipoDis Is Nothing Then
            Id_Type = ND_TipoDis.GetAttribute("ID_DIS")
            LastDate = Cursor.Item(Cursor.Count - 1).Attributes("FECHA").Value
            Discurso_ID = LoadDiscSiglas(ND_TipoDis.GetAttribute("ID_DIS")) & "." & Cursor.Item(Cursor.Count - 1).Attributes("SALA").Value
            Return Discurso_ID
        End If
        'FIN
        Return Discurso_ID
AYUDA:
        Id_Type = nHelpSpeech.ToString
        LastDate = Cursor2.Item(Cursor2.Count - 1).Attributes("FECHA").Value
        Discurso_ID = LoadDiscSiglas(nHelpSpeech.ToString) & "." & Cursor2.Item(Cursor2.Count - 1).Attributes("SALA").Value
        Return Discurso_ID
HISTORICO:
        ND_TipoDis = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG/*[(@ID_EST='" & CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("ID_EST").Value & "' and @FECHA='" & CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value & "')]")
        If Not ND_TipoDis Is Nothing Then
            Id_Type = ND_TipoDis.GetAttribute("ID_DIS")
            LastDate = CursorHistorico.Item(CursorHistorico.Count - 1).Attributes("FECHA").Value
            Discurso_ID = LoadDiscSiglas(ND_TipoDis.GetAttribute("ID_DIS")) & ".1"
            Return Discurso_ID
        End If
        Return Discurso_ID
    End Function

    ''' <summary>
    ''' Returns False when the main student and the helper are the same person, or when the two have
    ''' been paired before in either role on a date other than Fecha.
    ''' </summary>
    Public Function ValidaAsignacionEstAyu(ByVal Id_Estudiante As String, ByVal Id_Ayudante As String, ByVal Fecha As String, Optional ByVal bMSG As Boolean = True) As Boolean
        On Error Resume Next
        Dim Notify As melteLix.dormevanNotify
        Dim NodeList As XmlNodeList
        Dim bResult As Boolean = True

        If Id_Estudiante = Id_Ayudante Then
            bResult = False
            If bMSG Then
                Notify = New melteLix.dormevanNotify
                Notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
                Notify.HeaderColor = System.Drawing.Color.SteelBlue
                Notify.BackColor = System.Drawing.Color.LightSteelBlue
                Notify.IconDisplay = melteLix.Funciones.eIconDisplay.eUser
                Notify.Show("Atención!", "La encargada y la ayudante son la misma persona." & vbLf & "Es posible que haya elegido erróneamente." & vbLf & "Por favor, cambie la asignación de alguna de las dos.", nShowPopupTime)
            End If
        Else
            ' Entries dated Fecha are left out, so the pairing already saved for the week being
            ' edited does not flag itself.
            NodeList = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[(@ID_EST='" & Id_Estudiante & "' and @ID_AYU='" & Id_Ayudante & "' and @FECHA != '" & Fecha & "') or (@ID_EST='" & Id_Ayudante & "' and @ID_AYU='" & Id_Estudiante & "' and @FECHA != '" & Fecha & "')]")
            ' SelectNodes returns a list that may be empty, so Count decides the result.
            If Not NodeList Is Nothing Then
                If NodeList.Count > 0 Then
                    bResult = False
                End If
            End If

            If Not bResult Then
                If bMSG Then
                    Notify = New melteLix.dormevanNotify
                    Notify.MoveDirection = melteLix.Funciones.eMoveDirection.Up
                    Notify.HeaderColor = System.Drawing.Color.SteelBlue
                    Notify.BackColor = System.Drawing.Color.LightSteelBlue
                    Notify.IconDisplay = melteLix.Funciones.eIconDisplay.eUser
                    Notify.Show("Atención!", "Se ha indicado la misma asignación de estudiantes utilizada en una ocasión anterior." & vbLf & "Asegurese de que realmente desea volver a hacer la misma combinación." & vbLf & "Para ello puede consultar el seguimiento del estudiante.", nShowPopupTime)
                End If
            End If
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Builds a standalone ASIGNACION element summarizing the student's last assignment in document
    ''' order, with names resolved for the aspect, the helper and the state. An optional xPath
    ''' predicate is joined to the student filter with "and".
    ''' </summary>
    Public Function UltimaAsignacion(ByVal Id_Estudiante As String, Optional ByVal xPath As String = Nothing) As XmlElement
        Dim xDocument As XmlDocument
        Dim Nodes As XmlNodeList
        Dim Element As XmlElement
        xDocument = New XmlDocument

        ' VB's string = treats Nothing and "" as equal, so an empty xPath also selects the
        ' unfiltered query.
        If xPath = Nothing Then
            Nodes = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@ID_EST='" & Id_Estudiante & "']")
        Else
            Nodes = XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@ID_EST='" & Id_Estudiante & "' and " & xPath & "]")
        End If
        ' With no match, Count - 1 is -1 and XmlNodeList.Item returns Nothing for an out-of-range
        ' index, so the function returns Nothing.
        Element = Nodes.Item(Nodes.Count - 1)
        xDocument.AppendChild(xDocument.CreateElement("ASIGNACION"))
        If Not Element Is Nothing Then
            With xDocument.DocumentElement
                .SetAttribute("FECHA", Element.GetAttribute("FECHA"))
                .SetAttribute("SALA", Element.GetAttribute("SALA"))
                .SetAttribute("ID_ASP", Element.GetAttribute("ID_ASP"))
                .SetAttribute("ASPECTO", LoadAspect(Element.GetAttribute("ID_ASP"), True))
                .SetAttribute("ID_AYU", Element.GetAttribute("ID_AYU"))
                .SetAttribute("AYUDANTE", LoadStudent(Element.GetAttribute("ID_AYU"), True))
                .SetAttribute("ID_EST", Element.GetAttribute("ID_EST"))
                .SetAttribute("ESTADO", LoadState(Element.GetAttribute("ID_EST"), True))
            End With
            Return xDocument.DocumentElement
        End If
        Return Nothing
    End Function

    'FUNCTION:	LoadInString
    'USE	 :	Esta funcion la usamos para determinar el contenido de un elemento 
    '            determinado por su posición en una cadena de caracteres.
    Public Function LoadInString(ByVal Cadena As String, ByVal Position As Integer, Optional ByVal Separator As String = ";") As String
        Dim i As Integer
        Dim y As Integer
        Dim Ant As Integer

        Ant = 1
        y = 1
        ' The appended separator lets the last field be found like any other.
        Cadena = Cadena & Separator

        For i = 1 To Position
            ' CompareMethod.Text matches the separator without regard to case.
            y = InStr(Ant, Cadena, Separator, CompareMethod.Text)
            If y = 0 Then Exit For
            If i = Position Then
                If y - Ant > 0 Then
                    LoadInString = Mid(Cadena, Ant, y - Ant).Trim
                End If
                Exit For
            Else
                Ant = y + 1
            End If
        Next i
    End Function

    'Esta función la obtenemos para cargar el número que encontramos en el 
    'Id pasado en el elemento Cadena
    Public Function LoadID(ByVal Cadena As String) As String
        Dim Len_path As Integer
        Dim LoadID_Id As String
        Dim i As Integer

        On Error Resume Next
        If Len(Trim(Cadena)) = 0 Then Return Nothing
        Len_path = Len(Cadena)

        For i = 1 To Len_path

            If Mid(Cadena, i, 1) <> " " And Mid(Cadena, i, 1) <> "-" And Mid(Cadena, i, 1) <> vbLf Then
                LoadID_Id = LoadID_Id & Mid(Cadena, i, 1)
            Else
                Return LoadID_Id
            End If
        Next
        Return LoadID_Id
    End Function

    'Esta función la obtenemos para cargar el texto que encontramos en el 
    'Id pasado en el elemento Cadena
    Public Function LoadText(ByVal Cadena As String) As String
        Dim Len_path As Integer
        Dim LoadText_Text As String
        Dim i As Integer

        Len_path = Len(Cadena)

        For i = Len_path To 1 Step -1
            If Mid(Cadena, i, 1) <> "-" Then
                LoadText_Text = Mid(Cadena, i, 1) & LoadText_Text
            Else
                Return Trim(LoadText_Text)
            End If
        Next

        Return Trim(LoadText_Text)
    End Function

End Module
