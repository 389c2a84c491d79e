' Handles the main MDI window's backup and restore, notes, help, data-cleaning and update
' commands, plus toolbar buttons that only forward to the matching menu handlers. SaveBakUp and
' mnuRecuperar_Click mirror each other. The first wraps the document elements of the shared
' XML_CONFIG, XML_DATA and XML_SCHOOL documents under a root named sBackUpName. The second pulls
' children named CONFIGURACION, TSDATA and TSSCHOOL back out of that root, replaces the shared
' documents, and writes them to CONFIG.xml, DATA.xml and SCHOOL.xml in the program folder.
' LoadVersion must run before UpdateConfig, because UpdateConfig edits the xmlVersion node that
' LoadVersion finds or creates in xmlConfig.
Imports dormevan.Library
Imports dormevan.Library.modFunction
Imports dormevan.NavigationBar
Imports System.Xml
Imports System.IO

Partial Public Class MDITS2
    Inherits System.Windows.Forms.Form

#Region "Enumeraciones"

    ''' <summary>
    ''' Esta enumeración determina los pasos que el asistente para iniciar
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum eSteps
        ''' <summary>
        ''' ShowStep has a Case only for this value, so any other value passed to it matches nothing
        ''' and does nothing.
        ''' </summary>
        esCrearAsignaciones = 0
    End Enum

#End Region

#Region "      Variables"

#End Region

    ''' <summary>
    ''' Restores a backup chosen by the user after two confirmations. It rebuilds the three shared
    ''' XML documents from the backup's sections, saves them and calls LoadConfig. A root with the
    ''' wrong name, a missing section, or any exception while loading or saving ends at lblError,
    ''' which reloads via LoadConfig and LoadTotalData and reports a structure error.
    ''' </summary>
    Private Sub mnuRecuperar_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecuperar.Click

        Dim xmlDoc As New XmlDocument
        Dim sFIle As String

        ' Consultar si está bien cerrar todo para arrancar el proceso
        If MessageBox.Show("Es recomendable no tener ninguna ventana abierta para este proceso" & vbNewLine & _
                           "Asegúrese de cerrar todas las ventanas antes de proceder." & vbNewLine & vbNewLine & _
                           "¿Desea proceder de inmediato con la recuperación?", Me.Text, MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = DialogResult.No Then _
            Exit Sub

        ' Asigna los valores correspondientes al dialogo de búsqueda de archivos
        openfile.FilterIndex = 1
        openfile.Filter = "Respaldos (*.bak)|*.bak"
        ' The dialog starts in sBackUpPath when it is set, otherwise in the program folder; a
        ' trailing backslash is appended in both cases.
        If sBackUpPath <> Nothing Then
            openfile.InitialDirectory = sBackUpPath & "\"
        Else
            openfile.InitialDirectory = Application.StartupPath & "\"
        End If

        ' Busca el archivo que se va a utilizar para recuperar los datos
        If openfile.ShowDialog = System.Windows.Forms.DialogResult.OK Then _
            sFIle = openfile.FileName

        ' Si no definió ningún archivo, el proceso se cancela
        If sFIle = Nothing Then
            ' sFIle is only assigned when the dialog returns OK, so this branch also covers
            ' pressing Cancel.
            MessageBox.Show("Ha decidido cancelar la restauración del BackUp.", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Every exit after this point closes the wait display with CloseWait, whether on decline,
        ' on success or at lblError.
        InitWait()
        Try
            ' Se carga el archivo asociado al respaldo
            xmlDoc.XmlResolver = Nothing
            ' With XmlResolver cleared, no external resources referenced by the file are fetched.
            ' A file that is not well-formed XML throws here, and the empty Catch lets control
            ' fall through to lblError.
            xmlDoc.Load(sFIle)

            ' Verifica que se haya cargado
            If xmlDoc IsNot Nothing Then

                ' Verifica que el archivo elegido sea un Backup del sistema.
                If xmlDoc.DocumentElement.Name.ToUpper = sBackUpName.ToUpper Then

                    ' Consultar si está bien cargar los datos de las inscripciones del archivo BackUp
                    If MessageBox.Show("Este respaldo tiene fecha del " & xmlDoc.DocumentElement.GetAttribute("FECHA") & vbNewLine & vbNewLine & _
                                       "¿Desea recuperar los datos de este respaldo?" & vbNewLine & vbNewLine & _
                                       "Este es un proceso irreversible." & vbNewLine & _
                                       "Asegúrese de que realmente desea reemplazar los datos actuales por los contenidos en el respaldo.", Me.Text, MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) = DialogResult.No Then
                        ' Declining here leaves the current data untouched, because no shared
                        ' document has been replaced yet.
                        CloseWait()
                        Exit Sub
                    End If

                    ' Guarda los datos en los XML correspondientes
                    Wait("Verificando estructura")

                    ' Configuración
                    Dim xmlEle As XmlElement
                    ' Each section is looked up as a direct child of the backup root, and all
                    ' three must be present. Each shared document is replaced as soon as its
                    ' section is found, but nothing is written to disk until all three have been
                    ' found.
                    xmlEle = xmlDoc.DocumentElement.SelectSingleNode("CONFIGURACION")
                    If xmlEle IsNot Nothing Then
                        XML_CONFIG = New XmlDocument
                        ' ImportNode with deep set to True copies the whole subtree into the new
                        ' document. This is required because a node owned by xmlDoc cannot be
                        ' appended to another XmlDocument directly.
                        XML_CONFIG.AppendChild(XML_CONFIG.ImportNode(xmlEle, True))
                    Else
                        GoTo lblError
                    End If

                    ' Datos
                    xmlEle = xmlDoc.DocumentElement.SelectSingleNode("TSDATA")
                    If xmlEle IsNot Nothing Then
                        XML_DATA = New XmlDocument
                        XML_DATA.AppendChild(XML_DATA.ImportNode(xmlEle, True))
                    Else
                        GoTo lblError
                    End If

                    ' Partes
                    xmlEle = xmlDoc.DocumentElement.SelectSingleNode("TSSCHOOL")
                    If xmlEle IsNot Nothing Then
                        XML_SCHOOL = New XmlDocument
                        XML_SCHOOL.AppendChild(XML_SCHOOL.ImportNode(xmlEle, True))
                    Else
                        GoTo lblError
                    End If


                    ' Guarda la información de todos los XML cargados
                    Wait("Guardando datos del respaldo")
                    ' LoadVersion opens this same file.
                    XML_CONFIG.Save(Application.StartupPath & "\CONFIG.xml")
                    XML_DATA.Save(Application.StartupPath & "\DATA.xml")
                    XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")
                    LoadConfig()

                    CloseWait()
                    MessageBox.Show("Datos del respaldo cargados satisfactoriamente.", "Respaldos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' This Exit Sub is required: without it, execution would run on into lblError
                    ' and report a structure error after a successful restore.
                    Exit Sub
                Else
                    GoTo lblError
                End If
            End If
        Catch ex As Exception
        End Try

' Exceptions swallowed by the empty Catch also land here, so a file that fails to load or save is
' reported as having the wrong structure.
lblError:
        ' Si llega a este punto es porque no traía todos los archivos correctos, por lo que se cancela el proceso.
        CloseWait()
        LoadConfig() : LoadTotalData()
        MessageBox.Show("El archivo elegido no cumple con la estructura esperada.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Writes one backup file whose root is named sBackUpName. The root carries a FECHA attribute
    ''' made of the current short date and short time, and its children are deep copies of the
    ''' document elements of XML_CONFIG, XML_DATA and XML_SCHOOL, in that order. XmlDocument.Save
    ''' overwrites an existing file. When bNoMSG is True, both the success and the error message are
    ''' suppressed. The restore handler reads FECHA back when asking for confirmation.
    ''' </summary>
    Private Sub SaveBakUp(ByVal File As String, Optional bNoMSG As Boolean = False)

        Dim xmlDoc As New XmlDocument

        Try

            ' Crea el primer nodo del respaldo
            xmlDoc.AppendChild(xmlDoc.CreateElement(sBackUpName))

            ' Agrega el parámetro de fecha del respaldo
            xmlDoc.DocumentElement.SetAttribute("FECHA", Now.ToShortDateString & " " & Now.ToShortTimeString)

            ' Agrega los datos correspondientes a la configuración actual
            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(XML_CONFIG.DocumentElement, True))
            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(XML_DATA.DocumentElement, True))
            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(XML_SCHOOL.DocumentElement, True))

            ' Guarda el archivo con todos los datos del respaldo
            xmlDoc.Save(File)

            If Not bNoMSG Then _
                MessageBox.Show("Respaldo generado", "Respaldos", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            If Not bNoMSG Then _
                MessageBox.Show("Se ha producido un error al generar el respaldo.", "Respaldos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' MdiParent is set before ViewList, which is called here instead of Show.
    ''' </summary>
    Private Sub mnuListAsps_Click(sender As System.Object, e As System.EventArgs) Handles mnuListAsps.Click
        Dim frmMarcos As New frmMantMarcos

        frmMarcos.MdiParent = Me
        frmMarcos.ViewList()

    End Sub

    Private Sub btConfiguracion_Click(sender As System.Object, e As System.EventArgs) Handles btConfiguracion.Click
        mnuConfiguracion_Click(sender, e)
    End Sub

    Private Sub mnuControlAO_Click(sender As System.Object, e As System.EventArgs) Handles mnuControlAO.Click
        Dim frm As New frmAOControl

        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub mnuNotas_Click(sender As System.Object, e As System.EventArgs) Handles mnuNotas.Click
        ' ViewNotes creates this same form with True when reminder notes exist.
        Dim frm As New frmNotas(False)

        frm.MdiParent = Me
        frm.Show()

    End Sub

    ''' <summary>
    ''' Opens the notes form in its True mode only when bViewInitNotes is set and at least one child
    ''' of NOTAS in XML_DATA has a RECORDAR attribute equal to 'TRUE'. XPath string comparison is
    ''' case-sensitive, so 'true' does not count. Errors here are caught with On Error rather than
    ''' Try.
    ''' </summary>
    Private Sub ViewNotes()
On Error GoTo lblError
        If bViewInitNotes Then
            If XML_DATA.DocumentElement.SelectNodes("NOTAS/*[@RECORDAR='TRUE']").Count > 0 Then
                Dim frm As New frmNotas(True)

                frm.MdiParent = Me
                frm.Show()
            End If
        End If

        Exit Sub
lblError:
        MsgBox("ViewNotes" & vbNewLine & Err.Description & vbNewLine & _
               XML_DATA.DocumentElement.SelectNodes("NOTAS/*[@RECORDAR='TRUE']").Count.ToString)
    End Sub

    Private Sub mnuTipoNota_Click(sender As System.Object, e As System.EventArgs) Handles mnuTipoNota.Click
        Dim frm As New frmMantTipoNota

        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub mnuAOFuera_Click(sender As System.Object, e As System.EventArgs) Handles mnuAOFuera.Click

        Dim frm As New frmMantAOEst2

        frm.MdiParent = Me
        frm.Show()

    End Sub

    ''' <summary>
    ''' While bInit is set, every band change is let through unchecked. Switching to the close band
    ''' asks NotClose; when it returns False, the switch is cancelled and bInit is reset.
    ''' </summary>
    Private Sub NaviBar1_ActiveBandChanging(sender As Object, e As NaviBandEventArgs) Handles navigator.ActiveBandChanging

        ' Evita que cambie de pestaña mientras está ejecutando procesos
        If bInit Then Exit Sub

        If (e.NewActiveBand Is nav05_Cerrar) Then
            If Not NotClose() Then
                e.Canceled = True
                bInit = False
            End If
        End If

    End Sub

#Region "Botonera"

    Private Sub btImportar_Click(sender As System.Object, e As System.EventArgs) Handles btImportar.Click
        OpenUpdateData()
    End Sub

    ''' <summary>
    ''' ActFile is assigned before Show, so the form has it when it first loads. When a file name is
    ''' supplied, the form is hidden and closed right after Show; with the default argument it stays
    ''' open for the user.
    ''' </summary>
    Private Sub OpenUpdateData(Optional PreLoadFile As String = "")

        Dim frmEscImp As New frmEscImport

        frmEscImp.MdiParent = Me
        frmEscImp.ActFile = PreLoadFile
        frmEscImp.Show()

        If Not PreLoadFile = Nothing Then
            frmEscImp.Hide()
            frmEscImp.Close()
        End If

    End Sub

    Private Sub btBackUp_Click(sender As System.Object, e As System.EventArgs) Handles btBackUp.Click
        mnuRespaldar_Click(sender, e)
    End Sub

    Private Sub btBackUp2_Click(sender As System.Object, e As System.EventArgs) Handles btBackUp2.Click
        mnuRecuperar_Click(sender, e)
    End Sub

    Private Sub btNotes_Click(sender As System.Object, e As System.EventArgs) Handles btNotes.Click
        mnuNotas_Click(sender, e)
    End Sub

    Private Sub btAspectos_Click_1(sender As System.Object, e As System.EventArgs) Handles btAspectos.Click
        mnuControlAO_Click(sender, e)
    End Sub

    Private Sub btEstEscuela_Click(sender As System.Object, e As System.EventArgs) Handles btEstEscuela.Click
        mnuEstEscuela_Click(sender, e)
    End Sub

    Private Sub nav05_Cerrar_Click(sender As System.Object, e As System.EventArgs) Handles nav05_Cerrar.Click
    End Sub

#End Region

    Private Sub btEstudiantes_Click(sender As System.Object, e As System.EventArgs) Handles btEstudiantes.Click
        mnuEstEstudiante_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Moves the user to one step of the start wizard. For esCrearAsignaciones it shows and
    ''' activates the nav01_Generar band, focuses btAsignaciones, and puts the mouse pointer at the
    ''' button's centre. Width / 2 is floating-point division converted to Integer with banker's
    ''' rounding; for example, a width of 75 gives 37.5, which becomes 38. Any exception is shown in
    ''' a message box.
    ''' </summary>
    Public Sub ShowStep(ByVal StepNumber As eSteps)

        Try

            Select Case StepNumber

                Case eSteps.esCrearAsignaciones

                    ' Inicializa el comando y lo selecciona
                    nav01_Generar.Show()
                    navigator.SetActiveBand(nav01_Generar)
                    btAsignaciones.Select()
                    Cursor.Position = btAsignaciones.PointToScreen(New Point(btAsignaciones.Width / 2, btAsignaciones.Height / 2))

            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Ayuda"

    ''' <summary>
    ''' Both the helper and the wizard menu items open this form, which is made 100 pixels shorter
    ''' than this window.
    ''' </summary>
    Private Sub mnuAyudante_Click(sender As System.Object, e As System.EventArgs) Handles mnuAyudante.Click, mnuWizard.Click

        Dim frm As New frmWizard()

        frm.MdiParent = Me
        frm.Height = Me.Height - 100
        frm.Show()

    End Sub

    Private Sub mnuOnLine_Click(sender As System.Object, e As System.EventArgs) Handles mnuOnLine.Click

        Try

            Dim sURL As String = "http://www.asistente.example"

            ' Process.Start with a URL hands it to the shell, which opens the default browser; any
            ' failure is ignored without a message.
            System.Diagnostics.Process.Start(sURL)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnuWWW_Click(sender As System.Object, e As System.EventArgs) Handles mnuWWW.Click
        mnuOnLine_Click(sender, e)
    End Sub

    Private Sub mnuAyuda_Click(sender As System.Object, e As System.EventArgs) Handles mnuAyuda.Click

        Try

            ' help.chm is looked for in the program folder; a missing file or a failure to open it
            ' is reported with the exception message.
            System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "help.chm"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub mnuAcerca_Click(sender As System.Object, e As System.EventArgs) Handles mnuAcerca.Click
        ShowInfo()
    End Sub

#End Region

    ''' <summary>
    ''' Only a Yes answer runs CleanOldData, and any exception it raises is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub mnuCleanOldData_Click(sender As System.Object, e As System.EventArgs) Handles mnuCleanOldData.Click

        Try

            If MessageBox.Show("¿Desea eliminar los registros de partes anteriores a la primera asignación creada con el sistema?" & vbNewLine & vbNewLine & _
                               "Este proceso no tocará ninguna de las asignaciones registradas.", "Limpieza de Datos", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) <> DialogResult.Yes Then

                Exit Sub

            Else
                CleanOldData()
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub mnuActualizar_Click(sender As System.Object, e As System.EventArgs) Handles mnuActualizar.Click

        Try

            If MessageBox.Show("Esta funcionalidad hace que el sistema descargue la versión más reciente y se actualice. " & vbNewLine _
                               & vbNewLine & "¿Desea ejecutar la actualización del sistema?" & vbNewLine & vbNewLine & _
                               "Este proceso no tocará ninguna de las asignaciones registradas.", "Limpieza de Datos", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) <> DialogResult.Yes Then

                Exit Sub

            Else

                ' On Yes, the order matters: LoadVersion sets xmlVersion, UpdateConfig edits and
                ' saves it, and only then is UpdateProgram called with False. Exceptions from any
                ' of the three are swallowed.
                LoadVersion()

                ' Inicializar la versión del sistema.
                UpdateConfig()
                UpdateProgram(False)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ' Carga/recarga la versión del sistema
    Private Sub LoadVersion()

        ' Reads CONFIG.xml into xmlConfig and finds its VERSION node. If the node is absent, a
        ' VERSION element with APP and ANUAL children carrying default attributes is appended. The
        ' loop body always adds the node it then searches for, so it runs at most once. The new
        ' node exists only in memory until UpdateConfig saves. If loading fails, xmlVersion keeps
        ' whatever value it had before.
        Try

            xmlConfig.Load(Path.Combine(Application.StartupPath, "CONFIG.xml"))
            xmlVersion = xmlConfig.DocumentElement.SelectSingleNode("VERSION")

            ' Si no hay versión, la instala.
            Do While xmlVersion Is Nothing
                Dim nVersion, nApp, nAnual As XmlElement

                nVersion = xmlConfig.CreateElement("VERSION")

                nApp = xmlConfig.CreateElement("APP")
                nApp.SetAttribute("VERSION", "0.0.0")
                nApp.SetAttribute("FECHA", "20150101")
                nVersion.AppendChild(nApp)

                nAnual = xmlConfig.CreateElement("ANUAL")
                nAnual.SetAttribute("VERSION", "0")
                nAnual.SetAttribute("FECHA", "20150101")
                nVersion.AppendChild(nAnual)


                xmlConfig.DocumentElement.AppendChild(nVersion)
                xmlVersion = xmlConfig.DocumentElement.SelectSingleNode("VERSION")
            Loop

            ' Durante la carga, verifica que la estructura sea correcta.
            Dim xEle As XmlElement

            xEle = xmlVersion.SelectSingleNode("APP")
            xEle = xmlVersion.SelectSingleNode("ANUAL")

        Catch ex As Exception

        End Try

    End Sub

    ' Actualiza la configuración del Asistente con el inscrito en este programa
    Private Sub UpdateConfig()

        ' Needs LoadVersion to have set xmlVersion first. If APP or ANUAL is absent, SetAttribute
        ' throws before the Save, so CONFIG.xml is left as it was.
        Try

            Dim xEle As XmlElement

            ' Actualiza la versión del sistema
            xEle = xmlVersion.SelectSingleNode("APP")
            ' These values overwrite whatever LoadVersion found or created; the FECHA attribute of
            ' ANUAL is left unchanged.
            xEle.SetAttribute("VERSION", "0.0.0")
            xEle.SetAttribute("FECHA", "20100101")

            xEle = xmlVersion.SelectSingleNode("ANUAL")
            xEle.SetAttribute("VERSION", "201001")

            ' Actualiza el archivo de configuración
            xmlConfig.Save(Path.Combine(Application.StartupPath, "CONFIG.xml"))

        Catch ex As Exception

        End Try

    End Sub

End Class
