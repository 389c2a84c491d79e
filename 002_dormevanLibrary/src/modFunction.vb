Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
Imports System.Data
Imports System.Drawing
Imports System.Security.Cryptography

Partial Public Module modFunction

    ''' <summary>
    ''' Holds the settings and shared XML data for a school program application, and the routines
    ''' that read them. The settings are module-level variables with defaults that LoadConfig
    ''' overwrites from CONFIG.xml, decrypting the stored password through Decrypt. Until LoadConfig
    ''' runs, the settings keep their defaults. XML_DATA and XML_SCHOOL must be loaded before any
    ''' lookup here is called, because each lookup queries them with XPath. Most lookups return new
    ''' detached documents or strings, but BorrarEstudiante and the three-argument
    ''' LoadStudentsBySpeech change XML_DATA in place. The Load* routines fill list views, combo
    ''' boxes and spinners from that data and from settings such as nSalasMaximas and bSoloAOActivo.
    ''' </summary>
    Public sPassword As String = ""
    Public sUser As String = "escuela"

#Region "APIs"
    ''' <summary>
    ''' With Auto, the runtime picks the ANSI or Unicode entry point of the function, and the RECT
    ''' is passed by reference so the call can fill it.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByRef lParam As RECT) As Int32
#End Region

#Region "Excel Constants"
    ''' <summary>
    ''' Several members share a value: all three Right members are equal, as are MiddleLeft and
    ''' BottomLeft, and MiddleCenter and BottomCenter. Calling ToString on such a value may return
    ''' any of the matching names.
    ''' </summary>
    Public Enum eExcelAlignment
        eAlignmentTopLeft = -4198
        eAlignmentTopCenter = -4153
        eAlignmentTopRight = -4152

        eAlignmentMiddleLeft = -4131
        eAlignmentMiddleCenter = -4108
        eAlignmentMiddleRight = -4152

        eAlignmentBottomLeft = -4131
        eAlignmentBottomCenter = -4108
        eAlignmentBottomRight = -4152

    End Enum

    Public Enum eXLLineStyle
        xlContinuous = 1
    End Enum

    Public NormalColor As ExcelColor = ExcelColor.Black
    Public TitleColor As ExcelColor = ExcelColor.DarkBlue
    Public HeaderColor As ExcelColor = ExcelColor.DarkGreen
#End Region

#Region "Variables"
    ''' <summary>
    ''' Shared documents. LoadConfig fills XML_CONFIG, while the lookup routines below read XML_DATA
    ''' and XML_SCHOOL and assume both already hold a root element.
    ''' </summary>
    Public XML_DATA As XmlDocument
    Public XML_SCHOOL As XmlDocument
    Public XML_CONFIG As XmlDocument
    Private img As ImageList
    ''' <summary>
    ''' Scratch element reused across calls by MarcoEsOtro; it keeps the last element found between
    ''' calls.
    ''' </summary>
    Private xmlTMP2 As XmlElement

    Public ColorNoEntregada As Color = Color.LightCyan
    Public ColorBackProgram As Color = Color.LightSkyBlue
    Public bCongregationInTitle As Boolean = True
    Public sCongregation As String = ""
    Public sProgramTitle As String = "PROGRAMA DE LA ESCUELA DEL MINISTERIO TEOCRÁTICO"
    Public bPrintToHTML As Boolean = False
    Public dSchoolDay As DayOfWeek = DayOfWeek.Thursday
    Public dSchoolVisitDay As DayOfWeek = DayOfWeek.Tuesday
    ''' <summary>
    ''' These defaults, like most settings in this region, stay in force unless LoadConfig reads a
    ''' parsable value for them from CONFIG.xml.
    ''' </summary>
    Public nNormalState As Integer = 2
    Public nFinalState As Integer = 3
    Public nSustitutedState As Integer = 6
    Public nHelpSpeech As Integer = 7
    Public nSalasMaximas As Integer = 2
    Public nSheetId As Integer = 1
    Public nSelectionCount As Integer = 5
    Public nShowPopupTime As Integer = 5
    Public bShowDisableList As Boolean = False
    Public bLastNameFirst As Boolean = False
    Public nDisableCategory As Integer = 6
    Public bViewInitNotes As Boolean = True
    Public sBackUpPath As String
    Public nIdSupEsc As Integer = 1
    Public bPrintSubEsc As Boolean = True
    Private m_SortingColumn As ColumnHeader
    Public bAskClose As Boolean = False
    Public bSaveOnClose As Boolean = True
    Public nFixX As Integer = 0
    Public nFixY As Integer = 0
    Public bPlaySound As Boolean = True
    Public bAOFP_Ult As Boolean = True
    Public bSoloAOActivo As Boolean = False
    Public bNumberDate As Boolean = False
    Public bPrintAO As Boolean = True
    Public bPrintPhone As Boolean = False
    Public bCalificacionPrevia As Boolean = False
    Public sEmailRecuperacion As String
    Public bTouchScreen As Boolean = False
    Public nTouchFontSize As Integer = 10

    ''' <summary>
    ''' Overwritten by LoadConfig when the OFFICETYPE attribute converts to an integer.
    ''' </summary>
    Public Tipo_Office As eTipoOffice = eTipoOffice.etoEspanol

    Public Enum eSystemLocation
        en_US
        es_ES
        es_CR
        fr_FR
        sv_SE
        pt_PT
    End Enum
    ''' <summary>
    ''' SystemLocation turns this value into a culture-style name.
    ''' </summary>
    Public eLocation As eSystemLocation = eSystemLocation.es_CR

    Public sMensajeGuardaCerrar As String = "Aún no a guardado los cambios realizados." & vbLf & _
                                            "¿Desea guardarlos antes de salir?"
#End Region

#Region "Systems Functions"
    '   Return the system location
    Public Function SystemLocation() As String
        ' Swaps the underscore for a hyphen, so es_CR gives "es-CR", the form CultureInfo names
        ' use.
        SystemLocation = eLocation.ToString().Replace("_", "-")
    End Function

    '   Function to load the configurations variables of system.
    Public Sub LoadConfig()
        ' Any failing line is skipped, so the variable it was meant to set keeps its prior value.
        ' If the file is missing or has no GENERAL element, every later line fails and all
        ' defaults remain.
        On Error Resume Next
        XML_CONFIG = New XmlDocument
        ' Read from the executable's folder, not the current directory.
        XML_CONFIG.Load(Application.StartupPath & "\CONFIG.xml")
        Dim xmlRoot As XmlElement = XML_CONFIG.DocumentElement
        Dim xmlGeneral As XmlElement = xmlRoot.SelectSingleNode("GENERAL")
        ' The attribute is read as an integer and cast to DayOfWeek, so 0 is Sunday and 4 is
        ' Thursday.
        dSchoolDay = CType(CInt(xmlGeneral.GetAttribute("SCHOOLDAY")), DayOfWeek)
        dSchoolVisitDay = CType(CInt(xmlGeneral.GetAttribute("SCHOOLVISITDAY")), DayOfWeek)
        sPrinterName = xmlGeneral.GetAttribute("PRINTER")
        nNormalState = CInt(xmlGeneral.GetAttribute("NORMALSTATE"))
        nFinalState = CInt(xmlGeneral.GetAttribute("FINALSTATE"))
        nHelpSpeech = CInt(xmlGeneral.GetAttribute("HELPSPEECH"))
        nSalasMaximas = CInt(xmlGeneral.GetAttribute("SALAS"))
        sProgramTitle = xmlGeneral.GetAttribute("TITLE")
        nSheetId = CInt(xmlGeneral.GetAttribute("SHEET"))
        nSelectionCount = CInt(xmlGeneral.GetAttribute("SELECTION"))
        nShowPopupTime = CInt(xmlGeneral.GetAttribute("SHOWPOPUPTIME"))
        ' GetAttribute returns an empty string for an absent attribute, and CBool or CInt of that
        ' throws. The error is skipped, which leaves the default untouched.
        bLastNameFirst = CBool(xmlGeneral.GetAttribute("LASTNAMEFIRST"))
        nDisableCategory = CInt(xmlGeneral.GetAttribute("DISABLECATEGORY"))
        bShowDisableList = CBool(xmlGeneral.GetAttribute("SHOWDISABLELIST"))
        bViewInitNotes = CBool(xmlGeneral.GetAttribute("VIEWINITNOTES"))
        sBackUpPath = xmlGeneral.GetAttribute("BACKUPPATH")
        bSaveOnClose = CBool(xmlGeneral.GetAttribute("SAVEONCLOSE"))
        bTouchScreen = CBool(xmlGeneral.GetAttribute("TOUCH"))
        nIdSupEsc = CInt(xmlGeneral.GetAttribute("IDSUPER"))
        bPrintSubEsc = CBool(xmlGeneral.GetAttribute("PRINTSUPER"))
        ' This test passes even for an absent attribute, so a missing ASKCLOSE is handled by the
        ' skipped conversion error rather than by the If.
        If xmlGeneral.GetAttribute("ASKCLOSE") IsNot Nothing Then
            bAskClose = CBool(xmlGeneral.GetAttribute("ASKCLOSE"))
        End If
        If xmlGeneral.GetAttribute("PRINTHTML") IsNot Nothing Then
            bPrintToHTML = CBool(xmlGeneral.GetAttribute("PRINTHTML"))
        End If
        If xmlGeneral.GetAttribute("AOFP") IsNot Nothing Then
            bAOFP_Ult = CBool(xmlGeneral.GetAttribute("AOFP"))
        End If
        If xmlGeneral.GetAttribute("AOACTIVO") IsNot Nothing Then
            bSoloAOActivo = CBool(xmlGeneral.GetAttribute("AOACTIVO"))
        End If
        ' Unlike the checks around it, HasAttribute really does detect absence. Color.FromName
        ' accepts names such as "LightSkyBlue".
        If xmlGeneral.HasAttribute("BACKCOLOR") Then
            ColorBackProgram = Color.FromName(xmlGeneral.GetAttribute("BACKCOLOR"))
        End If
        If xmlGeneral.GetAttribute("FIXX") IsNot Nothing Then
            nFixX = CInt(xmlGeneral.GetAttribute("FIXX"))
        End If
        If xmlGeneral.GetAttribute("FIXY") IsNot Nothing Then
            nFixY = CInt(xmlGeneral.GetAttribute("FIXY"))
        End If
        If xmlGeneral.GetAttribute("OFFICETYPE") IsNot Nothing Then
            Tipo_Office = CType(CInt(xmlGeneral.GetAttribute("OFFICETYPE")), eTipoOffice)
        End If
        If xmlGeneral.GetAttribute("CONGREGATION") IsNot Nothing Then
            sCongregation = xmlGeneral.GetAttribute("CONGREGATION")
        End If
        If xmlGeneral.GetAttribute("CONGREGATIONINTILE") IsNot Nothing Then
            bCongregationInTitle = CBool(xmlGeneral.GetAttribute("CONGREGATIONINTILE"))
        End If
        If xmlGeneral.GetAttribute("PLAYSOUND") IsNot Nothing Then
            bPlaySound = CBool(xmlGeneral.GetAttribute("PLAYSOUND"))
        End If
        If xmlGeneral.GetAttribute("NUMBERDATE") IsNot Nothing Then
            bNumberDate = CBool(xmlGeneral.GetAttribute("NUMBERDATE"))
        End If
        If xmlGeneral.GetAttribute("PASSWORD") IsNot Nothing Then
            ' Decrypt shows a message and returns Nothing when the stored value cannot be
            ' decrypted, and sPassword then holds Nothing.
            sPassword = Decrypt(xmlGeneral.GetAttribute("PASSWORD"))
        End If
        If xmlGeneral.GetAttribute("EMAIL") IsNot Nothing Then
            sEmailRecuperacion = xmlGeneral.GetAttribute("EMAIL")
        End If
        If xmlGeneral.GetAttribute("PRINTAO") IsNot Nothing Then
            bPrintAO = CBool(xmlGeneral.GetAttribute("PRINTAO"))
        End If
        If xmlGeneral.GetAttribute("PRINTPHONE") IsNot Nothing Then
            bPrintPhone = CBool(xmlGeneral.GetAttribute("PRINTPHONE"))
        End If
    End Sub

    ''' <summary>
    ''' Shared cipher and hash objects. Encrypt and Decrypt set the key and mode again on each call,
    ''' so the two stay consistent however they are interleaved.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider
    Private MD5 As New MD5CryptoServiceProvider
    Private key As String = "dormevanSchool"


    ''' <summary>
    ''' Hashes the ASCII bytes of the text. The 16-byte MD5 digest serves directly as a two-part
    ''' Triple DES key.
    ''' </summary>
    Private Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' In VB, comparing with Nothing is also true for an empty string, so both "" and Nothing
    ''' return Nothing.
    ''' </summary>
    Function Encrypt(ByVal stringToEncrypt As String) As String
        If stringToEncrypt = Nothing Then Return Nothing

        DES.Key = MD5Hash(key)
        ' ECB with the provider's default PKCS7 padding: a 5-character input becomes 5 bytes, is
        ' padded to one 8-byte block, and comes out as 12 Base64 characters. An 8-character input
        ' fills a block and gains a whole padding block, giving 24 characters.
        DES.Mode = Security.Cryptography.CipherMode.ECB

        ' The text is encoded as ASCII, so non-ASCII characters such as accented letters become
        ' "?" and do not survive a round trip.
        Dim buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(stringToEncrypt)
        Dim Result As String = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        Return Result
    End Function

    ''' <summary>
    ''' Reverses Encrypt using the same key and mode. Bad Base64, wrong length or bad padding throws
    ''' and is caught below.
    ''' </summary>
    Function Decrypt(ByVal encryptedString As String) As String
        Try
            If encryptedString = Nothing Then Return Nothing
            DES.Key = MD5Hash(key)
            DES.Mode = Security.Cryptography.CipherMode.ECB
            Dim buffer As Byte() = Convert.FromBase64String(encryptedString)
            Decrypt = System.Text.ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        Catch e As Exception
            ' The caller receives Nothing, so it must not assume a string comes back.
            MessageBox.Show("Invalid Key", "Decryption Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Decrypt = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Deletes one student and every record tied to that ID. The student element, history,
    ''' suggestions and speech links are removed from XML_DATA, and assignments are removed from
    ''' XML_SCHOOL. The ID goes straight into the XPath string literals.
    ''' </summary>
    Public Sub BorrarEstudiante(ByVal ID As String)
        Dim xmlTMP As XmlElement
        Dim xmlAsign As XmlElement
        Dim xmlDocTMP As XmlDocument

        ' Quita el estudiante en el xml de Data
        xmlDocTMP = XML_DATA
        xmlTMP = xmlDocTMP.DocumentElement.SelectSingleNode("ESTUDIANTES")
        xmlTMP.RemoveChild(xmlTMP.SelectSingleNode("*[@ID='" & ID & "']"))
        '   Quita las asignaciones
        xmlTMP = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        If Not xmlTMP Is Nothing Then
            For Each xmlAsign In xmlTMP.SelectNodes("*[@ID_EST='" & ID & "']")
                xmlTMP.RemoveChild(xmlAsign)
            Next
        End If
        '   Quita el historial de asignaciones
        xmlTMP = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        If Not xmlTMP Is Nothing Then
            For Each xmlAsign In xmlTMP.SelectNodes("*[@ID_EST='" & ID & "']")
                xmlTMP.RemoveChild(xmlAsign)
            Next
        End If
        '   Quita sugerencias del estudiante
        xmlTMP = XML_DATA.DocumentElement.SelectSingleNode("SUGERENCIAS")
        If Not xmlTMP Is Nothing Then
            For Each xmlAsign In xmlTMP.SelectNodes("*[@ID_EST='" & ID & "']")
                xmlTMP.RemoveChild(xmlAsign)
            Next
        End If
        '   Quita discursos para estudiantes
        xmlTMP = XML_DATA.DocumentElement.SelectSingleNode("DISXESTS")
        If Not xmlTMP Is Nothing Then
            For Each xmlAsign In xmlTMP.SelectNodes("*[@ID_EST='" & ID & "']")
                xmlTMP.RemoveChild(xmlAsign)
            Next
        End If
        ' Reparses the edited document into itself. Afterwards, XmlNode references to its old
        ' content held elsewhere no longer belong to XML_DATA.
        XML_DATA.LoadXml(xmlDocTMP.OuterXml)
    End Sub

#End Region

#Region "Load Controls"
    ''' <summary>
    ''' Rebuilds the aspect list from ASPECTOS in XML_DATA. Each row has the ID, an X for each of
    ''' the three flags, the name, and three empty columns that other code fills in later.
    ''' </summary>
    Public Sub LoadAspectos(ByRef lvLista As melteLix.dormevanListView)
        Dim xmlAspecto As XmlElement
        Dim Item As ListViewItem

        lvLista.BeginUpdate()
        lvLista.Items.Clear()
        For Each xmlAspecto In XML_DATA.DocumentElement.SelectNodes("ASPECTOS/*")
            ' When bSoloAOActivo is off, every aspect is listed. When it is on, an aspect is
            ' listed if ACTIVO is missing, empty or true. GetAttribute returns "" for a missing
            ' attribute, so the empty-string test covers absence.
            If Not bSoloAOActivo OrElse xmlAspecto.GetAttribute("ACTIVO") Is Nothing OrElse xmlAspecto.GetAttribute("ACTIVO") = "" OrElse CBool(xmlAspecto.GetAttribute("ACTIVO")) Then

                Item = lvLista.Items.Add(xmlAspecto.GetAttribute("ID"))
                ' CBool throws if LECTURA, DEMOSTRACION or DISCURSO is missing or not a boolean,
                ' so each listed aspect needs all three.
                Item.SubItems.Add(IIf(CBool(xmlAspecto.GetAttribute("LECTURA")), "X", ""))
                Item.SubItems.Add(IIf(CBool(xmlAspecto.GetAttribute("DEMOSTRACION")), "X", ""))
                Item.SubItems.Add(IIf(CBool(xmlAspecto.GetAttribute("DISCURSO")), "X", ""))

                Item.SubItems.Add(xmlAspecto.GetAttribute("NOMBRE"))
                Item.SubItems.Add(CStr(Nothing)) '   Para asignar el discurso en el que quedo marcado este aspecto
                Item.SubItems.Add(CStr(Nothing)) '   Para asignar el discurso imprimible en el que quedo marcado
                Item.SubItems.Add(CStr(Nothing))
            End If
        Next
        lvLista.EndUpdate()

        ' Passes the indexes of the three X-mark columns.
        ChangeAOColumnColor(lvLista, 1, 2, 3)
    End Sub

    '   Con esta funcion se cargan los detalles de los aspectos segun el ID del mismo vaya a buscar.
    ' ByVal IdAO   - Identificador del aspecto a buscar
    Public Function DetallesAspecto(ByVal IdAO As String) As XmlNodeList
        Try
            ' Returns the detail elements whose ID_ASP equals the ID, or Nothing if the query
            ' throws.
            DetallesAspecto = XML_DATA.DocumentElement.SelectNodes("ASPECTO_DETALLE/*[@ID_ASP='" & IdAO & "']")
        Catch ex As Exception

        End Try
    End Function

    '   Funciona que por ID se valida que es un marco, o sea, me convierte IdMarco=>NombreMarco
    Public Function MarcoEsOtro(ByVal Id As String, ByRef Marco As String) As Boolean
        ' Marco is assigned only when the frame is found. When it is not found, or OTRO does not
        ' convert, the result is False.
        On Error Resume Next
        ' The ID is not quoted, so XPath compares it as a number. "5" then matches an ID of "05",
        ' and non-numeric text does not form a valid query.
        xmlTMP2 = XML_DATA.DocumentElement.SelectSingleNode("MARCOS/*[@ID=" & Id & "]")
        If Not xmlTMP2 Is Nothing Then
            Marco = xmlTMP2.GetAttribute("NOMBRE")
            MarcoEsOtro = CBool(xmlTMP2.GetAttribute("OTRO"))
        Else : MarcoEsOtro = False
        End If
    End Function

    ''' <summary>
    ''' Returns the earliest FECHA among the programs in XML_SCHOOL. Because the search starts at
    ''' the current moment, it returns Now when there are no programs or all of them are later.
    ''' </summary>
    Public Function LoadFirstSchoolDate() As Date
        Dim nMinDate, dDateTMP As Date
        Dim xmlProgram As XmlElement

        nMinDate = Now
        For Each xmlProgram In XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS").ChildNodes
            ' The attribute text is converted to Date using the current culture, so the stored
            ' format must match that culture.
            dDateTMP = xmlProgram.GetAttribute("FECHA")
            If dDateTMP < nMinDate Then
                nMinDate = dDateTMP
            End If
        Next
        LoadFirstSchoolDate = nMinDate
    End Function

    ''' <summary>
    ''' Returns the latest FECHA, or the sentinel date set below when there are no programs or none
    ''' is later than it.
    ''' </summary>
    Public Function LoadLastSchoolDate() As Date
        Dim nMaxDate, dDateTMP As Date
        Dim xmlProgram As XmlElement

        nMaxDate = "1/1/1900"
        For Each xmlProgram In XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS").ChildNodes
            dDateTMP = xmlProgram.GetAttribute("FECHA")
            If dDateTMP > nMaxDate Then
                nMaxDate = dDateTMP
            End If
        Next
        LoadLastSchoolDate = nMaxDate
    End Function

    ''' <summary>
    ''' Collects copies of the students linked to a speech into a new, detached ESTUDIANTES
    ''' document. Room "0" means every room. Any other room matches links whose SALA is "0" or
    ''' equals that room, so Room "2" accepts SALA 0 and 2. An empty Id returns Nothing.
    ''' </summary>
    Public Function LoadStudentsBySpeech(ByVal Id As String, ByVal Room As String) As XmlElement
        Dim sQuery As String
        Dim xmlL As XmlNodeList
        Dim xmlD As New XmlDocument
        Dim xmlE As XmlElement
        Dim i As Integer

        If Id = Nothing OrElse Id.Length <= 0 Then Exit Function

        If Room.Trim = "0" Then
            sQuery = "DISXESTS/*[@ID_DIS='" & Id & "']"
        Else : sQuery = "DISXESTS/*[@ID_DIS='" & Id & "' and (@SALA='0' or @SALA='" & Room & "')]"
        End If

        xmlL = XML_DATA.DocumentElement.SelectNodes(sQuery)

        xmlD.AppendChild(xmlD.CreateElement("ESTUDIANTES"))

        For i = 0 To xmlL.Count - 1
            ' Links whose student no longer exists in ESTUDIANTES are skipped.
            xmlE = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & xmlL.Item(i).Attributes("ID_EST").Value & "']")
            If Not xmlE Is Nothing Then xmlD.DocumentElement.AppendChild(xmlD.ImportNode(xmlE, True))
        Next i

        LoadStudentsBySpeech = xmlD.DocumentElement
    End Function

    ''' <summary>
    ''' Works like the two-argument form and also filters by sex. "3" accepts everyone, and any
    ''' other code accepts students whose SEXO equals it or is empty, matching the values LoadSexs
    ''' offers.
    ''' </summary>
    Public Function LoadStudentsBySpeech(ByVal Id As String, ByVal Room As String, ByVal Sex As String) As XmlElement
        Dim xmlL As XmlNodeList
        Dim xmlD As New XmlDocument
        Dim xmlE As XmlElement
        Dim i As Integer

        If Id = Nothing OrElse Id.Length = 0 Then Exit Function

        If Room.Trim = "0" Then
            xmlL = XML_DATA.DocumentElement.SelectNodes("DISXESTS/*[@ID_DIS='" & Id & "']")
        Else : xmlL = XML_DATA.DocumentElement.SelectNodes("DISXESTS/*[@ID_DIS='" & Id & "' and (@SALA='0' or @SALA='" & Room & "')]")
        End If

        xmlD.AppendChild(xmlD.CreateElement("ESTUDIANTES"))

        For i = 0 To xmlL.Count - 1
            If Sex.Trim = "3" Then
                xmlE = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & xmlL.Item(i).Attributes("ID_EST").Value & "']")
            Else : xmlE = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & xmlL.Item(i).Attributes("ID_EST").Value & "' and (@SEXO='" & Sex & "' or @SEXO='')]")
            End If

            If Not xmlE Is Nothing Then
                ' Writes the display name into the XML_DATA element itself, before copying it, so
                ' the ESTUDIANTE attribute is also added to or updated in the shared document.
                If bLastNameFirst Then
                    xmlE.SetAttribute("ESTUDIANTE", xmlE.GetAttribute("APELLIDOS") & " " & xmlE.GetAttribute("NOMBRE"))
                Else : xmlE.SetAttribute("ESTUDIANTE", xmlE.GetAttribute("NOMBRE") & " " & xmlE.GetAttribute("APELLIDOS"))
                End If

                ReleaseMemmory()

                xmlD.DocumentElement.AppendChild(xmlD.ImportNode(xmlE, True))
            End If
        Next i

        LoadStudentsBySpeech = xmlD.DocumentElement
    End Function

    ''' <summary>
    ''' Copies every student whose ORACION is exactly "TRUE" into a new document. The XPath
    ''' comparison is case-sensitive, so "True" is not matched.
    ''' </summary>
    Public Function LoadStudentsOracion() As XmlElement
        Dim xmlL As XmlNodeList
        Dim xmlD As New XmlDocument
        Dim oracion As XmlElement

        xmlL = XML_DATA.DocumentElement.SelectNodes("ESTUDIANTES/*[@ORACION='TRUE']")
        xmlD.AppendChild(xmlD.CreateElement("ESTUDIANTES"))

        For Each oracion In XML_DATA.DocumentElement.SelectNodes("ESTUDIANTES/*[@ORACION='TRUE']")
            xmlD.DocumentElement.AppendChild(xmlD.ImportNode(oracion, True))
        Next oracion

        LoadStudentsOracion = xmlD.DocumentElement
    End Function

    ''' <summary>
    ''' Fills the room combo with an optional "Todas" entry followed by 1 through nSalasMaximas,
    ''' then selects the first entry. With All on and nSalasMaximas 2, the entries are Todas, 1, 2.
    ''' </summary>
    Public Sub LoadSalas(ByRef Combo As melteLix.dormevanMCComboBox, Optional ByVal All As Boolean = True)
        Dim nSala As Integer

        Combo.Items.Clear()
        If All Then Combo.Items.Add(New melteLix.dormevanMCComboBoxItem("Todas", "", "", ""))

        For nSala = 1 To nSalasMaximas
            Combo.Items.Add(New melteLix.dormevanMCComboBoxItem(nSala.ToString, "", "", ""))
        Next nSala
        Combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Limits the spinner to the configured room range and starts it at the first room.
    ''' </summary>
    Public Sub LoadSalas(ByRef Spinner As melteLix.dormevanSpinner)

        Spinner.Minimum = 1
        Spinner.Maximum = nSalasMaximas
        Spinner.Value = 1
        Spinner.Increment = 1
    End Sub

    ''' <summary>
    ''' Each item's second value is the sex code: "3" for both, "1" and "2" for the single sexes, as
    ''' LoadStudentsBySpeech expects.
    ''' </summary>
    Public Sub LoadSexs(ByRef Combo As melteLix.dormevanMCComboBox)
        Combo.Items.Clear()
        Combo.Items.Add(New melteLix.dormevanMCComboBoxItem("Ambos", "3", "", ""))
        Combo.Items.Add(New melteLix.dormevanMCComboBoxItem("Hombre", "1", "", ""))
        Combo.Items.Add(New melteLix.dormevanMCComboBoxItem("Mujer", "2", "", ""))
        Combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds a student's note text. It starts with DETALLE, adds one "-" line per suggestion whose
    ''' FEC_APLICADA is empty (with its aspect ID in parentheses when present), and, unless bNoDisc
    ''' is set, ends with a comma-separated list of speech abbreviations from LoadDiscSiglas. An
    ''' empty Id returns Nothing.
    ''' </summary>
    Public Function LoadStudentAddInfo(ByVal Id As String, Optional ByVal bNoDisc As Boolean = False) As String
        Dim xmlE As XmlElement
        Dim xmlLS As XmlNodeList
        Dim xmlLD As XmlNodeList
        Dim nCount As Integer
        Dim sDetalle As String

        If Id = Nothing OrElse Id.Length <= 0 Then Exit Function

        xmlE = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES/*[@ID='" & Id & "']")
        xmlLS = XML_DATA.DocumentElement.SelectNodes("SUGERENCIAS/*[@ID_EST='" & Id & "' and @FEC_APLICADA = '']")
        sDetalle = Nothing


        ' A student ID that is not found leaves xmlE as Nothing, so this line throws.
        sDetalle = xmlE.GetAttribute("DETALLE")
        For nCount = 0 To xmlLS.Count - 1
            sDetalle = sDetalle & vbLf & "-" & xmlLS.Item(nCount).Attributes("DETALLE").Value
            If xmlLS.Item(nCount).Attributes("ID_ASP").Value.Length > 0 Then
                sDetalle = sDetalle & " (" & xmlLS.Item(nCount).Attributes("ID_ASP").Value & ")"
            End If
        Next nCount

        If Not bNoDisc Then
            xmlLD = XML_DATA.DocumentElement.SelectNodes("DISXESTS/*[@ID_EST='" & Id & "']")
            If xmlLD.Count > 0 Then
                sDetalle = sDetalle & vbLf & vbLf & "Discursos: "
                For nCount = 0 To xmlLD.Count - 1
                    sDetalle = sDetalle & LoadDiscSiglas(xmlLD.Item(nCount).Attributes("ID_DIS").Value) & ","
                Next nCount
                ' Drops the trailing comma, so two speeches give "Discursos: A,B" rather than
                ' "Discursos: A,B,".
                sDetalle = Mid(sDetalle, 1, sDetalle.Length - 1)
            End If
        End If

        ' Trim removes the leading line break left when DETALLE is empty.
        Return sDetalle.Trim
    End Function
#End Region

#Region "Excel functions"
    Public sSoundFile As String = Nothing
    Public sSoundFile2 As String = Nothing
    Public SPlayer As New System.Media.SoundPlayer
    Public SPlayer2 As New System.Media.SoundPlayer

    Public nMaxTitleLength As Integer = 58
    Private MiddleCenter As eExcelAlignment = eExcelAlignment.eAlignmentMiddleCenter
    Private MiddleLeft As eExcelAlignment = eExcelAlignment.eAlignmentMiddleLeft
    Private MiddleRight As eExcelAlignment = eExcelAlignment.eAlignmentMiddleRight

    Private Landscape As Integer = 2
    Private Portrait As Integer = 1

    Public SexoSinAyudante As Integer = 1

    ''' <summary>
    ''' Captured when the module is first used, from the thread that touches it first.
    ''' </summary>
    Public OldCultureInfo As CultureInfo = Thread.CurrentThread.CurrentCulture

    Private nTotalRows As Integer = 9
    Private nInitRow As Integer = 3
    Private nRowTitle As Integer = 1
    Private nWait As Integer = 0
    Private Const xlRangeAutoFormatSimple As Short = -4154

    Private Const wdReplaceAll As Short = 2
    Private Const wdFindContinue As Short = 1
    Private Const wdLine As Short = 5
    Private Const wdWord9TableBehavior As Short = 1
    Private Const wdAutoFitFixed As Short = 0
    Private Const wdSendToNewDocument As Short = 0
    Private Const wdCell As Short = 12

    Private fWait As frmWait
    Private cul As System.Globalization.CultureInfo
    Private culLan As System.Globalization.CultureInfo
    Private culLanUI As System.Globalization.CultureInfo
#End Region

#Region "System Configuration"
    Private sApp As String = "dormevanSchool"
    Private sSection As String = "Config"

#End Region

End Module
