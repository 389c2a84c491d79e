' Edits the program's settings, which are held in the GENERAL element of the shared XML_CONFIG
' document and mirrored in module-level variables. Construction loads the icons, wires
' Texts_Changed as a shared dirty-flag handler, and fills the controls from the variables while
' bInit is still True; the Load event then clears bInit so later edits count. Most handlers write
' the new value straight into GENERAL as an attribute, and often into the matching variable too.
' Nothing reaches disk until GuardarDatos saves CONFIG.xml and calls LoadConfig. bSaved governs
' the prompts on close, cancel and sheet editing, and bDayChanged offers a rewrite of stored dates
' on save.
Imports dormevan.Library

Public Class frmConfig
    ''' <summary>
    ''' True while the controls are being filled from the variables. Texts_Changed and every handler
    ''' that tests this flag do nothing during that time. The handlers for ckApellido,
    ''' ckCongregacion, ckListaNoActivo, ckViewInitNotes, ckPrintSup and ckPreguntaSalir do not test
    ''' it, so during a fill they write back the value just loaded.
    ''' </summary>
    Dim bInit As Boolean = True
    ''' <summary>
    ''' Set only by ChangeDay. GuardarDatos reads it to decide whether to offer the date rewrite,
    ''' and save, close-without-saving and cancel clear it.
    ''' </summary>
    Dim bDayChanged As Boolean = False
    ''' <summary>
    ''' Starts True. Texts_Changed clears it, and GuardarDatos or a confirmed discard sets it again.
    ''' </summary>
    Dim bSaved As Boolean = True
    Dim xmlConfig As Xml.XmlElement = XML_CONFIG.DocumentElement
    ''' <summary>
    ''' Cached GENERAL element that every SetAttribute call goes through. It is fetched again after
    ''' LoadConfig and after the sheets dialog, so edits land on the node the document holds at that
    ''' point.
    ''' </summary>
    Dim xmlGeneral As Xml.XmlElement = xmlConfig.SelectSingleNode("GENERAL")

    ''' <summary>
    ''' InitializeComponent must come first because the sound and touch helpers and LoadData all
    ''' work on the created controls. LoadData runs while bInit is still True, so filling the
    ''' controls does not mark the form unsaved.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Library.modFunction.AddSoundEvent(Me)
        TouchAjust(Me)

        LoadData()
    End Sub
    Private Sub LoadData()
        xmlGeneral = XML_CONFIG.DocumentElement.SelectSingleNode("GENERAL")
        LoadIcons()
        ' Handlers are attached before the controls are filled, so they fire during
        ' LoadConfigData. Texts_Changed ignores those calls because bInit is still True.
        AssignSub()
        LoadConfigData()
    End Sub

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' From this point on, any change made through a control wired in AssignSub clears bSaved.
        bInit = False

        Call TouchFull(Me)
    End Sub
    ''' <summary>
    ''' Copies the module variables into the controls. For fields that are picked from a list, Tag
    ''' keeps the id that is later written to the attribute, and Text shows the name that the
    ''' matching Load* helper resolves from that id.
    ''' </summary>
    Private Sub LoadConfigData()
        ckPrintAO.Checked = bPrintAO
        ckPrintPhone.Checked = bPrintPhone
        ckPrintHTML.Checked = bPrintToHTML
        ckCongregacion.Checked = bCongregationInTitle
        ckTouch.Checked = bTouchScreen

        txtCongregacion.Text = sCongregation
        txtTitulo.Text = sProgramTitle
        nudSalas.Value = nSalasMaximas
        txtImpresora.Text = sPrinterName
        txtDia.Text = DayName(dSchoolDay, True)
        txtDiaVisita.Text = DayName(dSchoolVisitDay, True)

        txtEstado.Tag = nNormalState
        txtEstado.Text = LoadState(nNormalState, True)
        txtFinal.Tag = nFinalState
        txtFinal.Text = LoadState(nFinalState, True)
        txtAyudante.Tag = nHelpSpeech
        txtAyudante.Text = LoadDiscType(nHelpSpeech, True)
        txtHoja.Text = LoadSheet(nSheetId, True)
        txtHoja.Tag = nSheetId
        nudSeleccion.Value = nSelectionCount
        nudPopup.Value = nShowPopupTime

        ckApellido.Checked = bLastNameFirst
        ckViewInitNotes.Checked = bViewInitNotes
        ckListaNoActivo.Checked = bShowDisableList
        txtDisableCat.Tag = nDisableCategory
        txtDisableCat.Text = LoadCategory(nDisableCategory, True)


        txtBackUpPath.Text = sBackUpPath

        txtSup.Text = LoadStudent(nIdSupEsc, True)
        ckPrintSup.Checked = bPrintSubEsc
        ckPreguntaSalir.Checked = bAskClose
        nudFixX.Value = nFixX
        nudFixY.Value = nFixY

        txtPassword.Text = sPassword

        txtEmail.Text = sEmailRecuperacion
        ckSund.Checked = bPlaySound
        ckAOActivos.Checked = bSoloAOActivo
        ckAOFP.Checked = bAOFP_Ult
        ckNumberDate.Checked = bNumberDate

        ' Selects the combo item whose id, taken with LoadID, equals Tipo_Office as a number
        ' string. For an enum, GetHashCode gives its underlying value, so a value of 1 matches an
        ' item whose id is "1". If no item matches, the selection is left unchanged.
        For int As Integer = 0 To cboIdioma.Items.Count - 1
            If LoadID(cboIdioma.Items(int)) = Tipo_Office.GetHashCode.ToString Then
                cboIdioma.SelectedIndex = int
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' These controls share Texts_Changed purely to clear bSaved, in addition to their own
    ''' Handles-clause handlers. Controls that are not in this list, such as nudPopup, ckAOFP,
    ''' ckNumberDate and the visit-day, final-state, category, backup and supervisor fields, change
    ''' settings without touching bSaved.
    ''' </summary>
    Private Sub AssignSub()
        AddHandler txtDia.TextChanged, AddressOf Texts_Changed
        AddHandler txtImpresora.TextChanged, AddressOf Texts_Changed
        AddHandler ckCongregacion.CheckedChanged, AddressOf Texts_Changed
        AddHandler txtCongregacion.TextChanged, AddressOf Texts_Changed
        AddHandler txtTitulo.TextChanged, AddressOf Texts_Changed
        AddHandler txtEstado.TextChanged, AddressOf Texts_Changed
        AddHandler txtAyudante.TextChanged, AddressOf Texts_Changed
        AddHandler nudSalas.ValueChanged, AddressOf Texts_Changed
        AddHandler txtHoja.TextChanged, AddressOf Texts_Changed
        AddHandler nudSeleccion.ValueChanged, AddressOf Texts_Changed
        AddHandler nudFixX.ValueChanged, AddressOf Texts_Changed
        AddHandler nudFixY.ValueChanged, AddressOf Texts_Changed
        AddHandler cboIdioma.SelectedIndexChanged, AddressOf Texts_Changed
        AddHandler ckListaNoActivo.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckPreguntaSalir.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckPrintSup.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckViewInitNotes.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckApellido.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckSund.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckPrintHTML.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckPrintAO.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckPrintPhone.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckTouch.CheckedChanged, AddressOf Texts_Changed

        AddHandler txtPassword.TextChanged, AddressOf Texts_Changed
        AddHandler txtEmail.TextChanged, AddressOf Texts_Changed
        AddHandler ckAOActivos.CheckedChanged, AddressOf Texts_Changed
    End Sub

    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bInit Then Exit Sub

        bSaved = False
    End Sub
    Private Sub LoadIcons()
        btGuardar.Image = LoadImg(eImage.Guardar)
        btCancelar.Image = LoadImg(eImage.Cancelar)
        btCerrar.Image = LoadImg(eImage.Salir)
    End Sub

    Private Sub lnkDia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDia.LinkClicked
        ChangeDay()
    End Sub
    ''' <summary>
    ''' SelectDay returns a combined string that LoadID and LoadText split into a number and a name.
    ''' Unlike ChangeVisitDay, this updates dSchoolDay at once, because ActualizarDia uses that
    ''' value when GuardarDatos runs.
    ''' </summary>
    Private Sub ChangeDay()
        Dim sTmp As String = SelectDay()
        ' In VB a string compared with Nothing also equals "", so both a cancelled pick and an
        ' empty result are skipped.
        If sTmp <> Nothing Then
            bDayChanged = True

            dSchoolDay = CType(LoadID(sTmp), DayOfWeek)
            txtDia.Text = LoadText(sTmp)

            ' GetHashCode of a DayOfWeek is its numeric value, so for example Tuesday is stored as
            ' "2".
            xmlGeneral.SetAttribute("SCHOOLDAY", dSchoolDay.GetHashCode.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Only the attribute and the text box change here; dSchoolVisitDay keeps its old value until
    ''' LoadConfig runs after a save. CInt(d) gives the same number that ChangeDay obtains through
    ''' GetHashCode.
    ''' </summary>
    Private Sub ChangeVisitDay()
        Dim sTmp As String = SelectDay()
        Dim d As DayOfWeek
        If sTmp <> Nothing Then
            d = CType(LoadID(sTmp), DayOfWeek)
            txtDiaVisita.Text = LoadText(sTmp)

            xmlGeneral.SetAttribute("SCHOOLVISITDAY", CInt(d).ToString)
        End If
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        GuardarDatos()
    End Sub
    ''' <summary>
    ''' The date rewrite runs before CONFIG.xml is saved and uses dSchoolDay as ChangeDay already
    ''' set it. Answering No still clears bDayChanged, so the question is not asked again on the
    ''' next save.
    ''' </summary>
    Private Sub GuardarDatos()
        If bDayChanged Then
            If MessageBox.Show("Ha cambiado el día en que se celebra la Escuela Teocrática." & Chr(10) & _
                               "Es muy probable que hayan fechas correspondientes al día anterior." & Chr(10) & Chr(10) & _
                               "¿Desea actualizar todas las fechas para que correspondan al día seleccionado?" & Chr(10) & _
                               "Nota:" & Chr(10) & _
                               "Es recomendable no tener ninguna otra ventana abierta" & Chr(10) & _
                               "antes de borrar y guardar estas modificaciones.", Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ActualizarDia()
            End If
            bDayChanged = False
        End If

        XML_CONFIG.Save(Application.StartupPath & "\CONFIG.xml")
        ' Reloads the variables from the saved configuration, so the values staged only as
        ' attributes, such as the visit day and the printer, take effect.
        LoadConfig()
        xmlGeneral = XML_CONFIG.DocumentElement.SelectSingleNode("GENERAL")

        bSaved = True
        MessageBox.Show("Datos guardados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Answering No discards the pending edits by calling LoadConfig; the controls are not refilled
    ''' because the form is closing. Answering Yes saves through the normal button path. When
    ''' nothing is unsaved, the form closes without asking.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bSaved Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & Chr(10) & _
                               "¿Desea guardarlos antes de salir?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bDayChanged = False
                LoadConfig()
            Else
                btGuardar_Click(sender, e)
            End If
        End If

        Close()
    End Sub

    Private Sub lnkPrinter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrinter.LinkClicked
        Dim sTmp As String = SelectPrinter()
        If sTmp <> Nothing Then
            ' Removes the id returned by LoadID, followed by " - ", so that a choice of the form
            ' "id - name" leaves just the name. sPrinterName itself is updated only on reload.
            sTmp = sTmp.Replace(LoadID(sTmp) & " - ", "").Trim
            txtImpresora.Text = sTmp
            xmlGeneral.SetAttribute("PRINTER", sTmp)
        End If
    End Sub
    Private Sub lnkEstado_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstado.LinkClicked
        ' Tag receives the chosen id and the attribute is written from Tag. nNormalState is not
        ' changed until LoadConfig runs.
        Dim sTmp As String = SelectState()
        If sTmp <> Nothing Then
            txtEstado.Text = LoadText(sTmp)
            txtEstado.Tag = LoadID(sTmp)
            xmlGeneral.SetAttribute("NORMALSTATE", CStr(txtEstado.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Skipped during the fill, so loading the title does not rewrite TITLE.
    ''' </summary>
    Private Sub txtTitulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitulo.TextChanged
        If Not bInit Then
            xmlGeneral.SetAttribute("TITLE", txtTitulo.Text)
        End If
    End Sub
    Private Sub txtCongregacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCongregacion.TextChanged
        If Not bInit Then
            xmlGeneral.SetAttribute("CONGREGATION", txtCongregacion.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reverts the in-memory changes. LoadConfig runs first and LoadConfigData then fills the
    ''' controls again under bInit.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & Chr(10) & _
                               "Esto hará que se carguen nuevamente.", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                bSaved = True
                bDayChanged = False
                LoadConfig()
                ' LoadConfig can leave XML_CONFIG holding a different GENERAL node, so the cached
                ' reference is taken again before the controls are refilled.
                xmlGeneral = XML_CONFIG.DocumentElement.SelectSingleNode("GENERAL")
                bInit = True
                LoadConfigData()
                bInit = False
            End If
        Else
            ' This branch is reached whenever bSaved is True, including after a save or in the
            ' cases where a change does not clear bSaved.
            MessageBox.Show("No hay cambios a ser cancelados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Moves the date of every program and every history entry to NearWeekDay for the new
    ''' dSchoolDay, then saves DATA.xml and SCHOOL.xml. Programs go through CambiarFechaPrograma,
    ''' while history entries have their FECHA set directly. On any exception it closes the wait
    ''' window, shows the message and returns False; entries already changed in memory stay changed
    ''' and neither file is saved. GuardarDatos ignores the result.
    ''' </summary>
    Private Function ActualizarDia() As Boolean
        Try
            Dim xmlItem As Xml.XmlElement
            Dim sNewDate As String

            InitWait()

            Wait("Actualizando fechas de los programas")
            For Each xmlItem In XML_SCHOOL.DocumentElement.SelectNodes("PROGRAMAS/*")
                Wait("Actualizando Programa del " & xmlItem.GetAttribute("FECHA"))
                ' CDate parses FECHA and ToShortDateString formats it with the same current
                ' culture, so the new string keeps the stored format.
                sNewDate = NearWeekDay(CDate(xmlItem.GetAttribute("FECHA")), dSchoolDay).ToShortDateString

                Call CambiarFechaPrograma(xmlItem.GetAttribute("FECHA"), sNewDate, True)
            Next

            Wait("Actualizando fechas de los históricos")
            For Each xmlItem In XML_DATA.DocumentElement.SelectNodes("HISTASIG/*")
                sNewDate = NearWeekDay(CDate(xmlItem.GetAttribute("FECHA")), dSchoolDay).ToShortDateString

                xmlItem.SetAttribute("FECHA", sNewDate)
            Next

            XML_DATA.Save(Application.StartupPath & "\DATA.xml")
            XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")

            CloseWait()

            MessageBox.Show("Modificación Completa", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            CloseWait()

            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub lnkAyudante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAyudante.LinkClicked
        Dim sTmp As String = SelectDisType()
        If sTmp <> Nothing Then
            txtAyudante.Text = LoadText(sTmp)
            txtAyudante.Tag = LoadID(sTmp)
            xmlGeneral.SetAttribute("HELPSPEECH", CStr(txtAyudante.Tag))
        End If
    End Sub

    ''' <summary>
    ''' sTmp is replaced by its id, and LoadSheet resolves the display name from that id, unlike the
    ''' other pickers, which use LoadText.
    ''' </summary>
    Private Sub lnkHoja_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHoja.LinkClicked
        Dim sTmp As String = SelectSheet()
        If sTmp <> Nothing Then
            sTmp = LoadID(sTmp)
            txtHoja.Text = LoadSheet(sTmp, True)
            txtHoja.Tag = sTmp
            xmlGeneral.SetAttribute("SHEET", sTmp)
        End If
    End Sub

    ''' <summary>
    ''' Written when the control loses focus, not on every ValueChanged, so the attribute and
    ''' nSelectionCount follow only the value the box holds at that moment.
    ''' </summary>
    Private Sub nudSeleccion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSeleccion.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SELECTION", nudSeleccion.Value.ToString)
            nSelectionCount = CType(nudSeleccion.Value, Integer)
        End If
    End Sub

    Private Sub nudSalas_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSalas.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SALAS", nudSalas.Value.ToString)
            nSalasMaximas = CType(nudSalas.Value, Integer)
        End If
    End Sub

    ''' <summary>
    ''' nudPopup is not wired to Texts_Changed, so changing it updates the setting without marking
    ''' the form unsaved.
    ''' </summary>
    Private Sub nudPopup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPopup.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SHOWPOPUPTIME", nudPopup.Value.ToString)
            nShowPopupTime = CType(nudPopup.Value, Integer)
        End If
    End Sub

    Private Sub lnkVisitaDia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVisitaDia.LinkClicked
        ChangeVisitDay()
    End Sub

    Private Sub lnkFinal_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFinal.LinkClicked
        Dim sTmp As String = SelectState()
        If sTmp <> Nothing Then
            txtFinal.Text = LoadText(sTmp)
            txtFinal.Tag = LoadID(sTmp)
            xmlGeneral.SetAttribute("FINALSTATE", CStr(txtFinal.Tag))
        End If
    End Sub

    Private Sub ckApellido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckApellido.CheckedChanged
        ' Boolean.ToString gives "True" or "False", and ToUpper stores it as "TRUE" or "FALSE".
        ' This handler has no bInit guard.
        xmlGeneral.SetAttribute("LASTNAMEFIRST", ckApellido.Checked.ToString.ToUpper)
        bLastNameFirst = ckApellido.Checked
    End Sub

    Private Sub ckCongregacion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCongregacion.CheckedChanged
        ' Uses the attribute name CONGREGATIONINTILE exactly as it is written here, in the same
        ' uppercase-Boolean form.
        xmlGeneral.SetAttribute("CONGREGATIONINTILE", ckCongregacion.Checked.ToString.ToUpper)
        bCongregationInTitle = ckCongregacion.Checked
    End Sub

    Private Sub lnkDisableCat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDisableCat.LinkClicked
        Dim sTmp As String = SelectCategory()
        ' Returns early on an empty or cancelled pick, the same test the other pickers write as an
        ' If block.
        If sTmp = Nothing Then Exit Sub
        txtDisableCat.Text = LoadText(sTmp)
        txtDisableCat.Tag = LoadID(sTmp)

        xmlGeneral.SetAttribute("DISABLECATEGORY", CStr(txtDisableCat.Tag))
        ' Tag holds the string from LoadID. CType converts it to Integer and throws if it is not
        ' numeric.
        nDisableCategory = CType(txtDisableCat.Tag, Integer)
    End Sub
    Private Sub ckListaNoActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckListaNoActivo.CheckedChanged
        xmlGeneral.SetAttribute("SHOWDISABLELIST", ckListaNoActivo.Checked.ToString.ToUpper)
        bShowDisableList = ckListaNoActivo.Checked
    End Sub

    Private Sub ckViewInitNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckViewInitNotes.CheckedChanged
        xmlGeneral.SetAttribute("VIEWINITNOTES", ckViewInitNotes.Checked.ToString.ToUpper)
        bViewInitNotes = ckViewInitNotes.Checked
    End Sub

    Private Sub lnkBackUp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBackUp.LinkClicked
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The dialog result is not checked. After Cancel, SelectedPath keeps its previous value,
        ' so an earlier choice is written again.
        FolderBrowserDialog1.ShowDialog()

        If FolderBrowserDialog1.SelectedPath <> Nothing Then
            txtBackUpPath.Text = FolderBrowserDialog1.SelectedPath
            sBackUpPath = txtBackUpPath.Text
            xmlGeneral.SetAttribute("BACKUPPATH", sBackUpPath)
        End If
    End Sub

    Private Sub lnkSupEsc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupEsc.LinkClicked
        Dim sTmp As String = SelectStudent(True)
        If sTmp <> Nothing Then
            txtSup.Text = LoadText(sTmp)

            ' Only the attribute and the text change. nIdSupEsc and the Texts_Changed flag are
            ' left alone, since txtSup is not wired in AssignSub.
            xmlGeneral.SetAttribute("IDSUPER", LoadID(sTmp))
        End If
    End Sub
    Private Sub ckPrintSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrintSup.CheckedChanged
        xmlGeneral.SetAttribute("PRINTSUPER", ckPrintSup.Checked.ToString.ToUpper)
        bPrintSubEsc = ckPrintSup.Checked
    End Sub

    Private Sub ckPreguntaSalir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPreguntaSalir.CheckedChanged
        xmlGeneral.SetAttribute("ASKCLOSE", ckPreguntaSalir.Checked.ToString.ToUpper)
        bAskClose = ckPreguntaSalir.Checked
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If Not bInit Then
            ' Every keystroke encrypts the whole current text again and stores the result in both
            ' the variable and the attribute.
            sPassword = Encrypt(txtPassword.Text)
            xmlGeneral.SetAttribute("PASSWORD", sPassword)
        End If
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        If Not bInit Then
            xmlGeneral.SetAttribute("EMAIL", txtEmail.Text)
            sEmailRecuperacion = txtEmail.Text
        End If
    End Sub

    Private Sub nudFixX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFixX.ValueChanged
        If bInit Then Exit Sub

        ' Reacts on ValueChanged rather than Leave, so each step of the spinner writes the
        ' attribute and nFixX immediately.
        xmlGeneral.SetAttribute("FIXX", nudFixX.Value.ToString)
        nFixX = CType(nudFixX.Value, Integer)
    End Sub

    Private Sub nudFixY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFixY.ValueChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("FIXY", nudFixY.Value.ToString)
        nFixY = CType(nudFixY.Value, Integer)
    End Sub

    Private Sub cboIdioma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIdioma.SelectedIndexChanged
        If bInit Then Exit Sub

        ' Stores the id of the selected item. Tipo_Office is only updated when LoadConfig runs
        ' after a save.
        xmlGeneral.SetAttribute("OFFICETYPE", LoadID(cboIdioma.Text))
    End Sub

    Private Sub ckSund_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSund.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("PLAYSOUND", ckSund.Checked.ToString.ToUpper)
        bPlaySound = ckSund.Checked
    End Sub

    Private Sub ckPrintHTML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrintHTML.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("PRINTHTML", ckPrintHTML.Checked.ToString.ToUpper)
        bPrintToHTML = ckPrintHTML.Checked
    End Sub

    Private Sub ckAOFP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAOFP.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("AOFP", ckAOFP.Checked.ToString.ToUpper)
        bAOFP_Ult = ckAOFP.Checked
    End Sub

    Private Sub ckAOActivos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAOActivos.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("AOACTIVO", ckAOActivos.Checked.ToString.ToUpper)
        bSoloAOActivo = ckAOActivos.Checked
    End Sub

    Private Sub btSheets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSheets.Click
        ' Sheet editing is refused while edits are unsaved. After the dialog closes, the cached
        ' GENERAL node is taken again from XML_CONFIG.
        If Not bSaved Then
            MessageBox.Show("Aún no a guardado los cambios realizados." & Chr(10) & _
                            "Es recomendable que guarde los datos de la configuración antes de modificar las hojas de asignación", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim frm As New Library.frmSheets
        frm.ShowDialog()
        xmlGeneral = XML_CONFIG.DocumentElement.SelectSingleNode("GENERAL")
    End Sub

    Private Sub ckNumberDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckNumberDate.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("NUMBERDATE", ckNumberDate.Checked.ToString.ToUpper)
        bNumberDate = ckNumberDate.Checked
    End Sub

    Private Sub ckPrintAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrintAO.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("PRINTAO", ckPrintAO.Checked.ToString.ToUpper)
        bPrintAO = ckPrintAO.Checked
    End Sub

    Private Sub ckPrintPhone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrintPhone.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("PRINTPHONE", ckPrintPhone.Checked.ToString.ToUpper)
        bPrintPhone = ckPrintPhone.Checked
    End Sub

    Private Sub ckTouch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTouch.CheckedChanged
        If bInit Then Exit Sub

        xmlGeneral.SetAttribute("TOUCH", ckTouch.Checked.ToString.ToUpper)
        ' Only the setting changes here. TouchAjust and TouchFull ran at construction and load, so
        ' this form's layout is not readjusted.
        bTouchScreen = ckTouch.Checked
    End Sub
End Class
