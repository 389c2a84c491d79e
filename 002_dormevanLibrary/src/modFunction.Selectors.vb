' Helpers over the shared XML documents: XML_DATA holds students, groups, speech types, aspects,
' suggestions and history; XML_SCHOOL holds programs, assignments and songs; XML_CONFIG supplies
' sheets. LoadTotalData fills XML_DATA and XML_SCHOOL, so it has to run before any lookup or edit
' that reads them. The Select functions fill a list dialog with the children of one XML node, wait
' for the modal dialog to close, and return the pick as "id - text" or Nothing. The Borrar and
' CambiarFecha routines remove or re-date school records in place, matching them on FECHA and ID
' attributes. The remaining routines answer questions about speech types, filter aspects for a
' speech type and step through student IDs.
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Public Module modFunction

#Region "Public Vars"

#End Region

#Region "Cargar Datos Generales del Estudiante"

    ''' <summary>
    ''' Returns the MENSAJE attribute of the speech type whose ID equals TypeDisc. A blank or
    ''' whitespace-only argument gives Nothing, and an unknown ID gives TypeDisc back unchanged. The
    ''' ID goes into the XPath without quotes, so it is compared as a number. On Error Resume Next
    ''' means a failing lookup, such as a malformed ID that breaks the XPath, returns whatever value
    ''' had been set at that point.
    ''' </summary>
    Public Function LoadDisMSG(ByVal TypeDisc As String) As String
        On Error Resume Next
        If Len(Trim(TypeDisc)) = 0 Then
            Return Nothing
        Else
            xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID=" & TypeDisc & "]")
            If Not xmlTMP2 Is Nothing Then
                LoadDisMSG = xmlTMP2.GetAttribute("MENSAJE")
            Else
                LoadDisMSG = TypeDisc
            End If
        End If

    End Function

    ''' <summary>
    ''' Same lookup as LoadDisMSG, but it returns the SEXO_EST attribute of the speech type. Blank
    ''' input gives Nothing, and an unknown ID echoes the input back.
    ''' </summary>
    Public Function LoadDisSex(ByVal TypeDisc As String) As String
        On Error Resume Next
        If Len(Trim(TypeDisc)) = 0 Then
            Return Nothing
        Else
            xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID=" & TypeDisc & "]")
            If Not xmlTMP2 Is Nothing Then
                LoadDisSex = xmlTMP2.GetAttribute("SEXO_EST")
            Else
                LoadDisSex = TypeDisc
            End If
        End If

    End Function

#End Region

#Region "Funciones de Seleccion de Datos"

    ''' <summary>
    ''' Every selector follows one pattern. It points the dialog at a parent node, names the
    ''' attribute used for the key and the one shown to the user, then calls ShowDialog, which
    ''' blocks until the dialog closes. The result is read back from sValorId and sValorText. In VB
    ''' a String compared to Nothing also matches "", so an empty id counts as no selection. For
    ''' example, id 3 with name "Norte" returns "3 - Norte".
    ''' </summary>
    Public Function SelectGroup() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("GRUPOS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectMarc() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("MARCOS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Lists every aspect, with bSeleccionarDisc set on the dialog, and keeps the dialog on top of
    ''' other windows.
    ''' </summary>
    Public Function SelectAspect() As String
        Dim frmAsp As frmListaAO
        frmAsp = New frmListaAO
        frmAsp.TopMost = True
        frmAsp.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("ASPECTOS")
        frmAsp.bSeleccionarDisc = True
        frmAsp.ShowDialog()

        If Not frmAsp.sValorId = Nothing Then
            Return frmAsp.sValorId & " - " & frmAsp.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Lists only the aspects that suit the given speech type, as built by xmlAspect.
    ''' </summary>
    Public Function SelectAspect(ByVal ID_Dis As String) As String
        Dim frmAsp As frmListaAO
        frmAsp = New frmListaAO
        frmAsp.TopMost = True
        frmAsp.xmlListaValores = xmlAspect(ID_Dis)
        frmAsp.ShowDialog()
        If Not frmAsp.sValorId = Nothing Then
            Return frmAsp.sValorId & " - " & frmAsp.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The printer list comes from xmlPrinters, and each entry is shown by its NAME attribute.
    ''' </summary>
    Public Function SelectPrinter() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.TopMost = True
        frmLista.xmlListaValores = xmlPrinters()
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NAME"
        frmLista.ShowDialog()
        frmLista.Dispose()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads the SHEETS node from XML_CONFIG, not XML_DATA.
    ''' </summary>
    Public Function SelectSheet() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.TopMost = True
        frmLista.xmlListaValores = XML_CONFIG.DocumentElement.SelectSingleNode("SHEETS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NAME"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectState() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("ESTADOS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectCategory() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectNoteType() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("TIPO_NOTAS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Fills the list from xmlDays and sets the dialog's search type to days of the week.
    ''' </summary>
    Public Function SelectDay() As String
        Dim FrmDia As frmListado
        FrmDia = New frmListado
        FrmDia.xmlListaValores = xmlDays()
        FrmDia.sAttId = "ID"
        FrmDia.sAttDetalle = "NAME"
        FrmDia.TipoBusqueda = frmListado.TypeSearch.DiasSemana
        FrmDia.ShowDialog()
        If Not FrmDia.sValorId = Nothing Then
            Return FrmDia.sValorId & " - " & FrmDia.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectDisType() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS")
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectSex() As String
        Dim FrmSex As frmListado
        FrmSex = New frmListado
        FrmSex.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("SEXOS")
        FrmSex.sAttId = "ID"
        FrmSex.sAttDetalle = "NOMBRE"
        FrmSex.ShowDialog()
        If Not FrmSex.sValorId = Nothing Then
            Return FrmSex.sValorId & " - " & FrmSex.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' When bLastNameFirst is set, the surname column comes first. bVer chooses between the
    ''' Estudiantes and EstudiantesSinVer search types.
    ''' </summary>
    Public Function SelectStudent(Optional ByVal bVer As Boolean = True) As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES")
        frmLista.sAttId = "ID"
        If bLastNameFirst Then
            frmLista.sAttDetalle = "APELLIDOS"
            frmLista.sAttDetalle2 = "NOMBRE"
        Else
            frmLista.sAttDetalle = "NOMBRE"
            frmLista.sAttDetalle2 = "APELLIDOS"
        End If
        If bVer Then
            frmLista.TipoBusqueda = frmListado.TypeSearch.Estudiantes
        Else
            frmLista.TipoBusqueda = frmListado.TypeSearch.EstudiantesSinVer
        End If
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Shows the students that LoadStudentsBySpeech returns for the speech type, room and sex, each
    ''' shown through its single ESTUDIANTE attribute.
    ''' </summary>
    Public Function SelectStudent(ByVal Spee_Type As String, ByVal Room As String, Optional ByVal bVer As Boolean = True, Optional ByVal Sex As Integer = 0) As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = LoadStudentsBySpeech(Spee_Type, Room, Sex)
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "ESTUDIANTE"
        If bVer Then
            frmLista.TipoBusqueda = frmListado.TypeSearch.Estudiantes
        Else
            frmLista.TipoBusqueda = frmListado.TypeSearch.EstudiantesSinVer
        End If
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Shows a list the caller has already built. bSort = False keeps the caller's order, and the
    ''' ULTIMA attribute fills the second column with bViewLast set.
    ''' </summary>
    Public Function SelectStudent(ByVal xmlList As XmlElement, Optional ByVal bVer As Boolean = True) As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = xmlList
        frmLista.sAttId = "ID"
        frmLista.sAttDetalle = "NOMBRE"
        frmLista.sAttDetalle2 = "ULTIMA"
        frmLista.bSort = False
        If bVer Then
            frmLista.TipoBusqueda = frmListado.TypeSearch.Estudiantes
        Else
            frmLista.TipoBusqueda = frmListado.TypeSearch.EstudiantesSinVer
        End If
        frmLista.bViewLast = True
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The Oracion argument is not read here: the list always comes from LoadStudentsOracion.
    ''' </summary>
    Public Function SelectStudentOracion(ByVal Oracion As Boolean, Optional ByVal bVer As Boolean = True) As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.xmlListaValores = LoadStudentsOracion()
        frmLista.sAttId = "ID"
        If bLastNameFirst Then
            frmLista.sAttDetalle = "APELLIDOS"
            frmLista.sAttDetalle2 = "NOMBRE"
        Else
            frmLista.sAttDetalle = "NOMBRE"
            frmLista.sAttDetalle2 = "APELLIDOS"
        End If
        If bVer Then
            frmLista.TipoBusqueda = frmListado.TypeSearch.Estudiantes
        Else
            frmLista.TipoBusqueda = frmListado.TypeSearch.EstudiantesSinVer
        End If
        frmLista.ShowDialog()
        If Not frmLista.sValorId = Nothing Then
            Return frmLista.sValorId & " - " & frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Opens the list dialog in date mode, where the result is only sValorText with no id part.
    ''' </summary>
    Public Function SelectDate() As String
        Dim frmLista As frmListado
        frmLista = New frmListado
        frmLista.bDate = True
        frmLista.ShowDialog()
        If Not frmLista.sValorText = Nothing Then
            Return frmLista.sValorText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' When no Id is passed, the student picker is opened first. The Id goes into the XPath
    ''' unquoted and so is compared as a number. If the user cancels or no student matches, the
    ''' function reaches its end and returns Nothing.
    ''' </summary>
    Public Function SelectCompleteStudent(Optional ByVal Id As String = Nothing, Optional ByVal bVer As Boolean = True) As XmlElement
        If Id Is Nothing Then Id = LoadID(SelectStudent(bVer))
        If Not Id Is Nothing Then
            Return XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID=" & Id & "]")
        End If
    End Function

#End Region

#Region "tratamiento de daos de la escuela"

    ''' <summary>
    ''' Builds a detached ASIGNACION element that merges the stored assignment with its program
    ''' part, both matched on ID and short date text. Student and helper IDs are turned into text
    ''' with LoadStudent. The element is created by XML_DATA but never appended to it, so the caller
    ''' gets a standalone summary.
    ''' </summary>
    Public Function LoadAllDataAsig(ByVal Fecha As Date, ByVal Id_Programa As String, ByVal Id As String) As XmlElement
        Dim xmlAsig, xmlPro, xmlNew As XmlElement
        xmlAsig = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES/*[@ID=" & Id & " and @ID_PRO=" & Id_Programa & " and @FECHA='" & Fecha.ToShortDateString & "']")
        xmlPro = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[@ID=" & Id_Programa & " and @FECHA='" & Fecha.ToShortDateString & "']")
        xmlNew = XML_DATA.CreateElement("ASIGNACION")
        xmlNew.SetAttribute("FECHA", Fecha)
        xmlNew.SetAttribute("ID", Id)
        xmlNew.SetAttribute("ID_PRO", Id_Programa)
        xmlNew.SetAttribute("SALA", xmlAsig.GetAttribute("SALA"))
        xmlNew.SetAttribute("ASPECTO", xmlAsig.GetAttribute("ID_ASP"))
        xmlNew.SetAttribute("MARCO", xmlAsig.GetAttribute("ID_MAR"))
        xmlNew.SetAttribute("ESTUDIANTE", LoadStudent(xmlAsig.GetAttribute("ID_EST"), True))
        xmlNew.SetAttribute("AYUDANTE", LoadStudent(xmlAsig.GetAttribute("ID_AYU"), True))
        xmlNew.SetAttribute("TITULO", xmlPro.GetAttribute("TITULO"))
        xmlNew.SetAttribute("FUENTE", xmlPro.GetAttribute("FUENTE"))
        xmlAsig = Nothing
        xmlPro = Nothing
        Return xmlNew
    End Function

    ''' <summary>
    ''' Removes the group whose ID matches from the GRUPOS node.
    ''' </summary>
    Public Sub BorrarGrupo(ByVal Id As String)
        Dim xmlTmp, xmlGrp As XmlElement
        xmlGrp = XML_DATA.DocumentElement.SelectSingleNode("GRUPOS")
        xmlTmp = xmlGrp.SelectSingleNode("*[@ID=" & Id & "]")
        xmlGrp.RemoveChild(xmlTmp)
    End Sub

    ''' <summary>
    ''' Removes each program part with the given date and ID, together with its assignments. Because
    ''' FECHA is compared as text, Fecha must be written in the same format as the stored attribute.
    ''' </summary>
    Public Sub BorrarPartePrograma(ByVal Fecha As String, ByVal Id As String)
        InitWait()
        Wait("Borrando parte del programa de la escuela")
        Dim xmlDis, xmlPro, xmlAsig, xmlTmp As XmlElement
        xmlPro = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        ' For each matching part, the assignments that point to it through ID_PRO are removed
        ' first, and then the part itself.
        For Each xmlDis In xmlPro.SelectNodes("*[@FECHA='" & Fecha & "' and @ID='" & Id & "']")
            xmlAsig = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
            ' Only the assignments of this part are removed.
            For Each xmlTmp In xmlAsig.SelectNodes("*[@FECHA='" & Fecha & "' and @ID_PRO='" & xmlDis.GetAttribute("ID") & "']")
                xmlAsig.RemoveChild(xmlTmp)
            Next
            xmlPro.RemoveChild(xmlDis)
        Next
        CloseWait()
    End Sub

    ''' <summary>
    ''' Removes every assignment of one student on one date. If the ASIGNACIONES node is absent,
    ''' only the wait window opens and closes.
    ''' </summary>
    Public Sub BorrarAsignacion(ByVal Fecha As String, ByVal Id_Est As String)
        InitWait()
        Wait("Borrando asignacion")
        Dim xmlAsig, xmlTmp As XmlElement
        xmlAsig = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        If Not xmlAsig Is Nothing Then
            For Each xmlTmp In xmlAsig.SelectNodes("*[@FECHA='" & Fecha & "' and @ID_EST='" & Id_Est & "']")
                xmlAsig.RemoveChild(xmlTmp)
            Next
        End If
        CloseWait()
    End Sub

    ''' <summary>
    ''' Moves songs, then program parts, from Fecha to NuevaFecha, then delegates the assignment,
    ''' suggestion and history moves. bNoWait lets a caller that already shows a wait window run
    ''' this without opening a second one.
    ''' </summary>
    Public Sub CambiarFechaPrograma(ByVal Fecha As String, ByVal NuevaFecha As String,
                                    Optional ByVal bNoWait As Boolean = False)
        Dim xmlCan, xmlPro, xmlTmp, xmlAsig As XmlElement

        If Not bNoWait Then
            InitWait()
            Wait("Actualizando canticos del programa de la escuela")
        End If
        xmlCan = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        For Each xmlTmp In xmlCan.SelectNodes("*[@FECHA='" & Fecha & "']")
            xmlTmp.SetAttribute("FECHA", NuevaFecha)
        Next
        If Not bNoWait Then
            Wait("Actualizando partes del programa de la escuela")
        End If
        xmlPro = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        For Each xmlTmp In xmlPro.SelectNodes("*[@FECHA='" & Fecha & "']")
            xmlTmp.SetAttribute("FECHA", NuevaFecha)
        Next
        xmlAsig = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        For Each xmlTmp In xmlAsig.SelectNodes("*[@FECHA='" & Fecha & "']")
            ' Passes True so the nested call reuses this routine's wait window. After the first
            ' call no assignment is left on Fecha, so later passes of the loop find nothing more
            ' to move.
            CambiarFechaAsignacion(Fecha, NuevaFecha, True)
        Next
        If Not bNoWait Then
            CloseWait()
        End If
    End Sub

    ''' <summary>
    ''' Re-dates records in three places: ASIGNACIONES in XML_SCHOOL, and SUGERENCIAS and HISTASIG
    ''' in XML_DATA. All of them match the old date as exact text.
    ''' </summary>
    Public Sub CambiarFechaAsignacion(ByVal Fecha As String, ByVal NuevaFecha As String,
                                      Optional ByVal bNoWait As Boolean = False)
        If Not bNoWait Then
            InitWait()
            Wait("Actualizando asignaciones de la escuela")
        End If
        Dim xmlAsi, xmlTmp As XmlElement
        xmlAsi = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        For Each xmlTmp In xmlAsi.SelectNodes("*[@FECHA='" & Fecha & "']")
            xmlTmp.SetAttribute("FECHA", NuevaFecha)
        Next
        If Not bNoWait Then
            Wait("Actualizando marcos de circunstancia de la asignacion")
        End If
        If Not bNoWait Then
            Wait("Actualizando aspecto de oratoria de la asignacion")
        End If
        If Not bNoWait Then
            Wait("Actualizando comentarios de la asignación")
        End If
        ' Suggestions live in XML_DATA, so the same node variable is reused for a second document.
        xmlAsi = XML_DATA.DocumentElement.SelectSingleNode("SUGERENCIAS")
        For Each xmlTmp In xmlAsi.SelectNodes("*[@FECHA='" & Fecha & "']")
            xmlTmp.SetAttribute("FECHA", NuevaFecha)
        Next
        If Not bNoWait Then
            Wait("Actualizando asignaciones del histórico")
        End If
        xmlAsi = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        For Each xmlTmp In xmlAsi.SelectNodes("*[@FECHA='" & Fecha & "']")
            xmlTmp.SetAttribute("FECHA", NuevaFecha)
        Next
        If Not bNoWait Then
            CloseWait()
        End If
    End Sub

#End Region

#Region "Funciones Auxiliares"

    '*****************************************************************************************
    'Funcion que obtiene la lista de aspectos de oratoria adecuados
    'para un tipo de discurso
    '*****************************************************************************************
    Private Function xmlAspect(ByVal ID_Dis As String
                               ) As XmlElement
        ' Builds a new standalone XmlDocument whose root ASPECTOS holds copies of the aspects that
        ' suit the speech type. An empty ID_Dis, or a speech type with none of the three flags
        ' set, returns an empty root.
        Dim xmlLst, xmlTmp, xmlDoc As XmlElement
        Dim xmlDocT As XmlDocument
        Dim sCrit As String
        xmlLst = XML_DATA.DocumentElement.SelectSingleNode("ASPECTOS")
        xmlDocT = New XmlDocument
        sCrit = ""
        'OBTENER EL TIPO DE DISCURSO QUE TIENE ESTA ASIGNACION
        If Not ID_Dis = "" Then
            ' Each TRUE flag on the speech type adds one alternative to an OR filter. For example,
            ' LECTURA True and DISCURSO True give "*[@LECTURA='TRUE' or @DISCURSO='TRUE']". The
            ' aspects must store the literal uppercase TRUE, because XPath string comparison is
            ' case-sensitive.
            xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='" & ID_Dis & "']")
            'LOS ATRIBUTOS SON BOOLEANOS
            If CBool(xmlTmp.GetAttribute("LECTURA")) = True Then
                sCrit = "@LECTURA='TRUE'"
            End If
            If CBool(xmlTmp.GetAttribute("DEMOSTRACION")) = True Then
                'VERIFICAR QUE NO HAYA YA UN ASPECTO
                If sCrit.Length = 0 Then
                    sCrit = "@DEMOSTRACION='TRUE'"
                Else
                    sCrit = sCrit & " or @DEMOSTRACION='TRUE'"
                End If
            End If
            If CBool(xmlTmp.GetAttribute("DISCURSO")) = True Then
                'VERIFICAR QUE NO HAYA YA UN ASPECTO
                If sCrit.Length = 0 Then
                    sCrit = "@DISCURSO='TRUE'"
                Else
                    sCrit = sCrit & " or @DISCURSO='TRUE'"
                End If
            End If
        End If
        xmlDoc = xmlDocT.CreateElement("ASPECTOS")
        xmlDocT.AppendChild(xmlDoc)
        'RECUPERO LOS ASPECTOS ADECUADOS
        If sCrit.Length > 0 Then
            sCrit = "*[" & sCrit & "]"
            For Each xmlTmp In xmlLst.SelectNodes(sCrit)
                'SI EL FILTRO DE ASPECTOS ACTIVOS ESTA ACTIVO SOLO SE MONTAN LOS ASPECTOS ACTIVOS
                If bSoloAOActivo = False OrElse xmlTmp.GetAttribute("ACTIVO") Is Nothing OrElse _
                xmlTmp.GetAttribute("ACTIVO") = "" OrElse CBool(xmlTmp.GetAttribute("ACTIVO")) Then
                    ' ImportNode with deep = True copies the aspect into xmlDocT. A node owned by
                    ' XML_DATA cannot be appended to another document directly. The condition
                    ' above means that, when bSoloAOActivo is on, a missing or empty ACTIVO still
                    ' counts as active.
                    xmlDocT.DocumentElement.AppendChild(xmlDocT.ImportNode(xmlTmp, True))
                End If
            Next
        End If
        Return xmlDocT.DocumentElement
    End Function

    ''' <summary>
    ''' True when the speech type has any of LECTURA, DEMOSTRACION or DISCURSO set. These are the
    ''' same three flags that xmlAspect turns into an aspect filter.
    ''' </summary>
    Public Function SeCalifica(ByVal ID_Dis As String) As Boolean
        Dim xmlTmp As XmlElement
        xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='" & ID_Dis & "']")
        If CBool(xmlTmp.GetAttribute("LECTURA")) Then
            Return True
        ElseIf CBool(xmlTmp.GetAttribute("DEMOSTRACION")) Then
            Return True
        ElseIf CBool(xmlTmp.GetAttribute("DISCURSO")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only when the speech type exists and its AYUDANTE attribute converts to True. An
    ''' unknown ID gives False.
    ''' </summary>
    Public Function HelpRequired(ByVal ID_Dis As String) As Boolean
        Dim xmlTmp As XmlElement
        xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='" & ID_Dis & "']")
        If Not xmlTmp Is Nothing AndAlso CBool(xmlTmp.GetAttribute("AYUDANTE")) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same check as HelpRequired, using the ASIGNACION attribute.
    ''' </summary>
    Public Function CalifRequired(ByVal ID_Dis As String) As Boolean
        Dim xmlTmp As XmlElement
        xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='" & ID_Dis & "']")
        If Not xmlTmp Is Nothing AndAlso CBool(xmlTmp.GetAttribute("ASIGNACION")) = True Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "Funciones de Estudiantes"
    ''' <summary>
    ''' Starts from the number of students and lowers it to any smaller ID found, so the result is
    ''' the smallest ID or the student count, whichever is lower.
    ''' </summary>
    Private Function LoadFirstStudentId() As Integer
        Dim xmlTmp As XmlElement
        Dim nTmp As Integer
        Dim nCount As Integer
        'SUPONGO QUE EL ULTIMO ID ES EL NUMERO DE ALUMNOS EN CASO DE QUE NO SEAN MAS
        nCount = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES").ChildNodes.Count
        For Each xmlTmp In XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES").ChildNodes
            nTmp = CInt(xmlTmp.GetAttribute("ID"))
            If nTmp < nCount Then
                nCount = nTmp
            End If
        Next
        Return nCount
    End Function

    ''' <summary>
    ''' Returns the highest student ID, or 0 when there are no students.
    ''' </summary>
    Private Function LoadLastStudentId() As Integer
        Dim xmlTmp As XmlElement
        Dim nTmp As Integer
        Dim nCount As Integer
        nCount = 0
        For Each xmlTmp In XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES").ChildNodes
            nTmp = CInt(xmlTmp.GetAttribute("ID"))
            If nTmp > nCount Then
                nCount = nTmp
            End If
        Next
        Return nCount
    End Function

    ''' <summary>
    ''' Steps one ID at a time, up or down, from Id until ExistStudentID accepts one. Stepping past
    ''' the last ID returns the first, and past the first returns the last, without checking those
    ''' ends. For example, with IDs 1, 2 and 5, going forward from 2 tests 3 and 4 and returns 5,
    ''' and going forward from 5 returns 1.
    ''' </summary>
    Public Function LoadStudentID(ByVal Id As Integer, Optional ByVal bNext As Boolean = True) As Integer
        Dim CountFirst, CountLast, CountCurrent As Integer
        Dim bExit As Boolean
        CountFirst = LoadFirstStudentId()
        CountLast = LoadLastStudentId()
        CountCurrent = Id
        bExit = False
        While bExit = False
            If bNext Then
                CountCurrent += 1
            Else
                CountCurrent -= 1
            End If
            If ExistStudentID(CountCurrent) Then
                bExit = True
                Exit While
            Else
                If CountCurrent > CountLast Then
                    CountCurrent = CountFirst
                    bExit = True
                    Exit While
                End If
                If CountCurrent < CountFirst Then
                    CountCurrent = CountLast
                    bExit = True
                    Exit While
                End If
            End If
        End While
        Return CountCurrent
    End Function

    ''' <summary>
    ''' When bShowDisableList is False, students in category nDisableCategory are skipped. Under
    ''' XPath rules, a student with no ID_CAT attribute also fails the != test and is skipped.
    ''' </summary>
    Private Function ExistStudentID(ByVal Id As Integer) As Boolean
        Dim xmlTmp As XmlElement
        If bShowDisableList = False Then
            xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & Id.ToString.Trim & "' and @ID_CAT !='" & nDisableCategory.ToString.Trim & "']")
        Else
            xmlTmp = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & Id.ToString.Trim & "']")
        End If
        If xmlTmp Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region
    ''' <summary>
    ''' Returns the index of the column under pt, or -1. If no row is under the point, the first
    ''' selected row is used. Scanning starts at column 1 when the row has more than one column, and
    ''' a point left of the column being tested gives 0. For example, with columns at 0-100, 100-200
    ''' and 200-300, x = 150 gives 1, x = 50 gives 0, and x = 350 gives -1.
    ''' </summary>
    Public Function GetListViewSubItem(ByVal listView1 As ListView, ByVal pt As Point) As Integer
        Const LVM_GETSUBITEMRECT As Integer = &H1038

        Dim li As ListViewItem = listView1.GetItemAt(pt.X, pt.Y)

        If li Is Nothing AndAlso listView1.SelectedItems.Count > 0 Then
            li = listView1.SelectedItems(0)
        End If

        Dim idx As Integer = -1
        Dim r As RECT
        Dim si As ListViewItem.ListViewSubItem = Nothing


        If Not li Is Nothing Then
            For i As Integer = IIf(li.SubItems.Count = 1, 0, 1) To li.SubItems.Count - 1
                si = li.SubItems(i)
                r = New RECT()
                r.top = i
                r.left = 0

                ' The subitem's own bounds give the rectangle LVM_GETSUBITEMRECT gave (user32 is not
                ' there under Mono).
                r.left = si.Bounds.Left : r.right = si.Bounds.Right

                If (pt.X < r.left) Then
                    si = li.SubItems(0)
                    idx = 0
                    Exit For
                End If

                If (pt.X >= r.left And pt.X <= r.right) Then
                    idx = i
                    Exit For
                End If
                si = Nothing
            Next
        End If

        ' si is cleared at the end of each missed column, so a point past every column leaves it
        ' Nothing and the result becomes -1.
        If Nothing Is si OrElse Nothing Is li Then
            idx = -1
        End If

        Return idx
    End Function

    ''' <summary>
    ''' Returns the magnitude of Value by negating negative input. For example, -7 gives 7.
    ''' </summary>
    Public Function ABS(ByVal Value As Integer) As Integer
        If Value < 0 Then Value = Value * -1
        Return Value
    End Function

    ''' <summary>
    ''' Puts the image collection of a new Images instance into the module-level img.
    ''' </summary>
    Public Sub LoadImages()
        Dim imgs As Images
        imgs = New Images
        img = imgs.imgs
    End Sub

#End Region

#Region "Funciones de Carga de Datos"

    ''' <summary>
    ''' Loads DATA.xml and SCHOOL.xml from the application folder into the shared documents. On any
    ''' failure it shows the error text and asks the application to exit.
    ''' </summary>
    Public Sub LoadTotalData()
        Try
            XML_DATA = New XmlDocument
            XML_DATA.Load(Application.StartupPath & "\DATA.xml")
            XML_SCHOOL = New XmlDocument
            XML_SCHOOL.Load(Application.StartupPath & "\SCHOOL.xml")
        Catch e As Exception
            MessageBox.Show("Ha ocurrido un error al cargar los archivos de datos: " & vbLf & e.Message, "TS", MessageBoxButtons.OK)
            Application.Exit()
        End Try
    End Sub

#End Region

#Region "Mensajes de tiempo"

    ''' <summary>
    ''' Does nothing for Nothing or empty text. Otherwise it shows a frmWait that displays the
    ''' message for the given number of milliseconds.
    ''' </summary>
    Public Sub ShowMessage(ByVal Message As String, ByVal MilliSeconds As Long)
        If Not Message Is Nothing AndAlso Not Message = Nothing AndAlso Message.Length > 0 Then
            Dim frm As frmWait
            frm = New frmWait
            frm.ShowMessageForAWhile(Message, MilliSeconds)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Pads Text on the right with spaces to Lenght characters. PadRight never shortens, so longer
    ''' text comes back unchanged.
    ''' </summary>
    Public Function LenghtText(ByVal Text As String, ByVal Lenght As Integer) As String
        Return Text.PadRight(Lenght)
    End Function

End Module
