' Edits the program's general settings in a form that writes each change straight into the GENERAL
' element of XML_CONFIG and, for many settings, into the matching shared variable too. The
' constructor fills the controls from the shared values while bInit is True, so the guarded change
' handlers neither mark the form unsaved nor write back; the Load event then clears bInit. The
' pick links open selector calls whose returned string goes to LoadID for the stored id and to
' LoadText for the shown text. Saving writes CONFIG.xml. If the school day changed and the user
' agrees, it first moves every program and history date onto the new weekday in SCHOOL.xml and
' DATA.xml.
Imports System.Xml
Imports dormevan.Library

Public Class frmConfig

#Region "Variables"

    ''' <summary>
    ''' True from construction until the Load event. While it is set, Texts_Changed and the guarded
    ''' handlers ignore control changes, so filling the controls in LoadConfigData is not taken as a
    ''' user edit. btCancelar_Click sets it again around its reload.
    ''' </summary>
    Dim bInit As Boolean = True
    ''' <summary>
    ''' Set only by ChangeDay. GuardarDatos uses it to offer moving existing dates to the new
    ''' weekday, then clears it.
    ''' </summary>
    Dim bDayChanged As Boolean = False
    ''' <summary>
    ''' Becomes False when a control wired in AssignSub changes after init. btCerrar_Click and
    ''' btCancelar_Click prompt only while it is False.
    ''' </summary>
    Dim bSaved As Boolean = True

    Dim xmlConfig As XmlElement = XML_CONFIG.DocumentElement
    ''' <summary>
    ''' All settings edited here are attributes of this element, taken once when the form is
    ''' created. Later writes go into the shared XML_CONFIG document in memory until GuardarDatos
    ''' saves it.
    ''' </summary>
    Dim xmlGeneral As XmlElement = xmlConfig.SelectSingleNode("GENERAL")

#End Region

#Region "Inicialización"

    Public Sub New()

        InitializeComponent()

        ' Runs inside the constructor, before Load fires, so bInit is still True while the
        ' controls are filled.
        LoadData()


    End Sub

#End Region

#Region "Carga de datos"

    Private Sub LoadData()

        LoadIcons()

        ' The handlers are attached before the controls are filled, so they do fire during
        ' filling, but bInit keeps them from clearing bSaved.
        AssignSub()

        LoadConfigData()

    End Sub

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' From here on, control changes count as user edits.
        bInit = False

    End Sub

    ''' <summary>
    ''' Copies the shared settings into the controls. Id-based settings keep their id in Tag and
    ''' show the text returned by the Load lookups. Setting the check boxes raises their
    ''' CheckedChanged handlers, which have no bInit guard. A box whose loaded value differs from
    ''' its designer state therefore writes that same value back into GENERAL.
    ''' </summary>
    Private Sub LoadConfigData()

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

        ckPreguntaSalir.Checked = ModFunction.bAskClose
        nudFixX.Value = ModFunction.nFixX
        nudFixY.Value = ModFunction.nFixY

        txtPassword.Text = ModFunction.sPassword

        ' Selects the language item whose id matches Tipo_Office as a number string; GetHashCode
        ' of an Int32-based enum is its numeric value. If no item matches, the current selection
        ' is left unchanged.
        For i As Integer = 0 To cboIdioma.Items.Count - 1
            If LoadID(cboIdioma.Items(i)) = dormevan.Library.ModFunction.Tipo_Office.GetHashCode.ToString Then
                cboIdioma.SelectedIndex = i
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Routes several controls to Texts_Changed so any of them clears bSaved. The check boxes,
    ''' txtDiaVisita, txtSup, txtBackUpPath, txtFinal, txtDisableCat and nudPopup are not in this
    ''' list. Changing only those leaves bSaved True, so closing asks nothing.
    ''' </summary>
    Private Sub AssignSub()


        AddHandler txtDia.TextChanged, AddressOf Texts_Changed
        AddHandler txtImpresora.TextChanged, AddressOf Texts_Changed
        AddHandler txtTitulo.TextChanged, AddressOf Texts_Changed
        AddHandler txtEstado.TextChanged, AddressOf Texts_Changed
        AddHandler txtAyudante.TextChanged, AddressOf Texts_Changed
        AddHandler nudSalas.ValueChanged, AddressOf Texts_Changed
        AddHandler txtHoja.TextChanged, AddressOf Texts_Changed
        AddHandler nudSeleccion.ValueChanged, AddressOf Texts_Changed
        AddHandler nudFixX.ValueChanged, AddressOf Texts_Changed
        AddHandler nudFixY.ValueChanged, AddressOf Texts_Changed
        AddHandler cboIdioma.SelectedIndexChanged, AddressOf Texts_Changed
        AddHandler txtPassword.TextChanged, AddressOf Texts_Changed

    End Sub

    ''' <summary>
    ''' Shared handler for the wired controls; the bInit check keeps programmatic filling from
    ''' counting as an edit.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not bInit Then
            bSaved = False
        End If

    End Sub

    Private Sub LoadIcons()

        btGuardar.Image = LoadImg(eImage.iSave)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btCerrar.Image = LoadImg(eImage.iClose)

    End Sub

#End Region

#Region "Detección de cambios"

    Private Sub lnkDia_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDia.LinkClicked

        ChangeDay()

    End Sub

#End Region

#Region "Cambio de día"

    ''' <summary>
    ''' Lets the user pick the school day. VB compares a string with Nothing as if it were empty, so
    ''' a Nothing or empty result means the choice was cancelled and nothing changes.
    ''' </summary>
    Private Sub ChangeDay()

        Dim sDay As String
        Dim dWeek As DayOfWeek

        sDay = ModFunction.SelectDay

        If sDay <> Nothing Then

            bDayChanged = True

            dWeek = LoadID(sDay)

            ' The shared dSchoolDay is updated at once, before saving, because ActualizarDia reads
            ' it when moving dates.
            dSchoolDay = dWeek

            txtDia.Text = LoadText(sDay)

            ' Stores the day as its number, since GetHashCode of a DayOfWeek is its underlying
            ' value. For example, Thursday is written as 4.
            xmlGeneral.SetAttribute("SCHOOLDAY", dSchoolDay.GetHashCode.ToString)

        End If
        


    End Sub


#Region "Día de la visita"

    ''' <summary>
    ''' Same flow as ChangeDay but for the visit day. It only updates the text and SCHOOLVISITDAY;
    ''' dSchoolVisitDay and bDayChanged stay as they were. Because txtDiaVisita is not wired to
    ''' Texts_Changed, bSaved is not cleared either.
    ''' </summary>
    Private Sub ChangeVisitDay()


        Dim sDay As String

        Dim dWeek As DayOfWeek

        sDay = ModFunction.SelectDay

        If sDay <> Nothing Then

            dWeek = LoadID(sDay)

            txtDiaVisita.Text = LoadText(sDay)

            ' CInt gives the same number as the GetHashCode form in ChangeDay; for example, Monday
            ' is stored as 1.
            xmlGeneral.SetAttribute("SCHOOLVISITDAY", CInt(dWeek).ToString)

        End If


    End Sub

#End Region

#End Region

#Region "Detección de cambios y guardado/cancelación"

    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btGuardar.Click
        GuardarDatos()
    End Sub

    ''' <summary>
    ''' Saves the settings. When the school day changed, the user may first move all stored dates.
    ''' bDayChanged is cleared whichever answer is given, so the question is asked once per change.
    ''' </summary>
    Private Sub GuardarDatos()

        If bDayChanged Then
            Dim resp As DialogResult = MessageBox.Show( _
            "Ha cambiado el día en que se celebra la Escuela Teocrática." _
            & vbLf & "Es muy probable que hayan fechas correspondientes al día anterior." _
            & vbLf & vbLf & "¿Desea actualizar todas las fechas para que correspondan al día seleccionado?" _
            & vbLf & "Nota:" & vbLf & "Es recomendable no tener ninguna otra ventana abierta" _
            & vbLf & "antes de borrar y guardar estas modificaciones.", Me.Text, _
            MessageBoxButtons.YesNo)

            If resp = Windows.Forms.DialogResult.Yes Then

                ' Its True/False result is not checked; CONFIG.xml is saved afterwards either way.
                ActualizarDia()

            End If
            bDayChanged = False


        End If


        ' Written to the executable's folder; every attribute set by the handlers since the last
        ' save reaches disk here.
        XML_CONFIG.Save(Application.StartupPath & "\CONFIG.xml")


        ' Refreshes the shared settings through ModMain only after the file has been written.
        dormevan.Print.ModMain.LoadConfig()

        bSaved = True

        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, _
        MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Closes the form, first offering to save while bSaved is False. Answering No skips writing
    ''' CONFIG.xml and calls ModMain.LoadConfig. Answering Yes goes through the same path as the
    ''' Save button, including the date question.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click

        If Not bSaved Then
            Dim resp As DialogResult = MessageBox.Show("Aún no a guardado los cambios realizados." _
            & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question)

            If resp = Windows.Forms.DialogResult.No Then
                bSaved = True
                bDayChanged = True
                dormevan.Print.ModMain.LoadConfig()

            Else
                btGuardar_Click(sender, e)
            End If

        End If

        Me.Close()

    End Sub


#End Region

#Region "Cambio Impresora"

    ''' <summary>
    ''' The returned string is reduced with LoadText, and that text, not an id, is both shown and
    ''' stored as PRINTER.
    ''' </summary>
    Private Sub lnkPrinter_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrinter.LinkClicked

        Dim sPrinter As String

        sPrinter = SelectPrinter()

        If sPrinter <> Nothing Then

            sPrinter = LoadText(sPrinter)

            txtImpresora.Text = sPrinter

            xmlGeneral.SetAttribute("PRINTER", sPrinter)

        End If

    End Sub

#End Region

#Region "Cambio Estado"

    ''' <summary>
    ''' Stores the chosen state's id in Tag and in NORMALSTATE; the shared nNormalState is not
    ''' changed here.
    ''' </summary>
    Private Sub lnkEstado_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstado.LinkClicked

        Dim sState As String

        sState = dormevan.Library.ModFunction.SelectState

        If sState <> Nothing Then
            txtEstado.Text = LoadText(sState)
            txtEstado.Tag = LoadID(sState)

            xmlGeneral.SetAttribute("NORMALSTATE", txtEstado.Tag)

        End If


    End Sub

#End Region

#Region "Cambio Título del Programa"

    ''' <summary>
    ''' Writes the title on every keystroke after init. During filling, the guard keeps the loaded
    ''' value from being rewritten.
    ''' </summary>
    Private Sub txtTitulo_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles txtTitulo.TextChanged

        If Not bInit Then
            xmlGeneral.SetAttribute("TITLE", txtTitulo.Text)
        End If


    End Sub

#End Region

#Region "Cancelar"

    ''' <summary>
    ''' Discards edits after confirmation. The flags are reset, ModMain.LoadConfig runs, and the
    ''' controls are refilled with bInit set again. This way the refill neither clears bSaved nor
    ''' gets written back by the guarded handlers.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click

        If Not bSaved Then
            Dim resp As DialogResult = MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" _
            & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question)

            If resp = Windows.Forms.DialogResult.Yes Then
                bSaved = True
                bDayChanged = False

                ModMain.LoadConfig()

                bInit = True
                LoadConfigData()
                bInit = False
            End If

        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

#End Region

#Region "Actualizar fechas"

    ''' <summary>
    ''' Moves every program date in SCHOOL.xml and every history date in DATA.xml to the date
    ''' NearWeekDay gives for the new dSchoolDay, showing progress in the wait window. Dates are
    ''' read with CDate and written with ToShortDateString, and both follow the current culture. It
    ''' returns True on success; on any exception it closes the wait window, shows the message and
    ''' returns False.
    ''' </summary>
    Private Function ActualizarDia() As Boolean

        Dim sDate As String
        Dim xmlDate As XmlElement

        Try
            InitWait()
            Wait("Actualizando fechas de los programas")

            For Each xmlDate In XML_SCHOOL.DocumentElement.SelectNodes("PROGRAMAS/*")

                Wait("Actualizando Programa del " & xmlDate.GetAttribute("FECHA"))

                sDate = NearWeekDay(CDate(xmlDate.GetAttribute("FECHA")), _
                    ModMain.dSchoolDay).ToShortDateString

                ' Program dates go through CambiarFechaPrograma with the old and new date strings
                ' rather than a direct attribute change.
                CambiarFechaPrograma(xmlDate.GetAttribute("FECHA"), sDate, True)

            Next

            Wait("Actualizando fechas de los históricos")

            For Each xmlDate In XML_DATA.DocumentElement.SelectNodes("HISTASIG/*")

                sDate = NearWeekDay(CDate(xmlDate.GetAttribute("FECHA")), _
                dSchoolDay).ToShortDateString

                ' History entries only need their FECHA attribute rewritten.
                xmlDate.SetAttribute("FECHA", sDate)

            Next

            ' Both files are written only after both loops finish. An exception therefore leaves
            ' them unwritten on disk, although nodes already changed stay changed in memory.
            XML_DATA.Save(Application.StartupPath & "\DATA.xml")
            XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")

            CloseWait()

            MessageBox.Show("Modificación Completa", Me.Text, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True

        Catch ex As Exception
            ' CloseWait is repeated here so the wait window does not stay open after a failure.
            CloseWait()
            MsgBox(ex.Message)
            Return False
        End Try


    End Function

#End Region

#Region "Cambio Ayudante"

    ''' <summary>
    ''' Same pattern as the state links: the id goes into Tag and HELPSPEECH, and the text goes into
    ''' the box.
    ''' </summary>
    Private Sub lnkAyudante_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAyudante.LinkClicked

        Dim sDisc As String

        sDisc = dormevan.Library.ModFunction.SelectDisType

        If sDisc <> Nothing Then
            txtAyudante.Text = LoadText(sDisc)
            txtAyudante.Tag = LoadID(sDisc)

            xmlGeneral.SetAttribute("HELPSPEECH", txtAyudante.Tag)

        End If


    End Sub

#End Region

#Region "Cambio Hojas"

    Private Sub lnkHoja_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHoja.LinkClicked

        Dim sSheet As String

        sSheet = dormevan.Library.ModFunction.SelectSheet

        If sSheet <> Nothing Then

            ' Unlike the other links, the shown text is rebuilt from the id with LoadSheet, so
            ' from here on sSheet holds the id.
            sSheet = LoadID(sSheet)
            txtHoja.Text = dormevan.Library.ModFunction.LoadSheet(sSheet, True)
            txtHoja.Tag = sSheet

            xmlGeneral.SetAttribute("SHEET", sSheet)

        End If


    End Sub

#End Region

#Region "Cambio Salas"

    ''' <summary>
    ''' The room count is committed when the control loses focus, not on each change. It updates
    ''' both SALAS and nSalasMaximas.
    ''' </summary>
    Private Sub nudSalas_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSalas.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SALAS", nudSalas.Value.ToString)
            nSalasMaximas = nudSalas.Value
        End If

    End Sub

#End Region

#Region "Cambio Tiempo de Popup"

    ''' <summary>
    ''' Same Leave-based commit for the popup time. nudPopup is not wired to Texts_Changed, so this
    ''' change alone does not clear bSaved.
    ''' </summary>
    Private Sub nudPopup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPopup.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SHOWPOPUPTIME", nudPopup.Value.ToString)
            nShowPopupTime = nudPopup.Value
        End If

    End Sub

#End Region

#Region "Cambio Selección"

    ''' <summary>
    ''' Leave-based commit of the selection count to SELECTION and nSelectionCount.
    ''' </summary>
    Private Sub nudSeleccion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSeleccion.Leave
        If Not bInit Then
            xmlGeneral.SetAttribute("SELECTION", nudSeleccion.Value.ToString)
            nSelectionCount = nudSeleccion.Value
        End If

    End Sub

#End Region

#Region "Cambio Día de Visita"

    Private Sub lnkVisitaDia_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVisitaDia.LinkClicked

        ChangeVisitDay()

    End Sub

#End Region

#Region "Cambio Estado Final"

    ''' <summary>
    ''' Same as the normal state link, writing FINALSTATE; nFinalState is not changed here.
    ''' </summary>
    Private Sub lnkFinal_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFinal.LinkClicked

        Dim sState As String

        sState = ModFunction.SelectState

        If sState <> Nothing Then
            txtFinal.Text = LoadText(sState)
            txtFinal.Tag = LoadID(sState)

            xmlGeneral.SetAttribute("FINALSTATE", txtFinal.Tag)

        End If


    End Sub

#End Region

#Region "Cambio Apellido Primero"

    ''' <summary>
    ''' Boolean.ToString gives True or False, so the attribute reads TRUE or FALSE. This handler has
    ''' no bInit guard, so it also runs while LoadConfigData sets the box.
    ''' </summary>
    Private Sub ckApellido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckApellido.CheckedChanged
        xmlGeneral.SetAttribute("LASTNAMEFIRST", ckApellido.Checked.ToString.ToUpper)
        bLastNameFirst = ckApellido.Checked
    End Sub


#End Region

#Region "Cambio Ver Desde Sala"

    Private Sub lnkDisableCat_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDisableCat.LinkClicked

        Dim sCat = ModFunction.SelectCategory

        If sCat <> Nothing Then
            txtDisableCat.Text = LoadText(sCat)
            txtDisableCat.Tag = LoadID(sCat)

            ' The id is written as text, and nDisableCategory is set from the same Tag so the
            ' shared value follows at once.
            xmlGeneral.SetAttribute("DISABLECATEGORY", CType(txtDisableCat.Tag, String))
            nDisableCategory = txtDisableCat.Tag
        End If

    End Sub

#End Region

#Region "Cambio Ver Lista No Activo"

    Private Sub ckListaNoActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckListaNoActivo.CheckedChanged
        xmlGeneral.SetAttribute("SHOWDISABLELIST", ckListaNoActivo.Checked.ToString.ToUpper)
        bShowDisableList = ckListaNoActivo.Checked
    End Sub

#End Region

#Region "Cambio Ver Notas Iniciales"

    Private Sub ckViewInitNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckViewInitNotes.CheckedChanged
        xmlGeneral.SetAttribute("VIEWINITNOTES", ckViewInitNotes.Checked.ToString.ToUpper)
        bViewInitNotes = ckViewInitNotes.Checked
    End Sub

#End Region

#Region "Cambio BackUp"

    ''' <summary>
    ''' The result of ShowDialog is not checked. A cancel leaves SelectedPath as it was, so a path
    ''' picked earlier in this form's life is stored again, while an empty path writes nothing.
    ''' </summary>
    Private Sub lnkBackUp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBackUp.LinkClicked

        FolderBrowserDialog1.ShowNewFolderButton = True

        FolderBrowserDialog1.ShowDialog()

        If FolderBrowserDialog1.SelectedPath <> Nothing Then

            txtBackUpPath.Text = FolderBrowserDialog1.SelectedPath

            sBackUpPath = txtBackUpPath.Text

            xmlGeneral.SetAttribute("BACKUPPATH", sBackUpPath)

        End If


    End Sub

#End Region

#Region "Cambio Suplente"

    Private Sub lnkSupEsc_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupEsc.LinkClicked

        ' Only the shown text and IDSUPER change; the shared nIdSupEsc is left as it was.
        Dim sStudent As String = SelectStudent(True)

        If sStudent <> Nothing Then
            txtSup.Text = LoadText(sStudent)

            xmlGeneral.SetAttribute("IDSUPER", LoadID(sStudent))
        End If


    End Sub

#End Region

#Region "Cambio Imprimir Suplente"

    ''' <summary>
    ''' Same TRUE/FALSE form as the other check boxes, and bPrintSubEsc is updated at once.
    ''' </summary>
    Private Sub ckPrintSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrintSup.CheckedChanged
        xmlGeneral.SetAttribute("PRINTSUPER", ckPrintSup.Checked.ToString.ToUpper)
        bPrintSubEsc = ckPrintSup.Checked
    End Sub

#End Region

#Region "Cambio Preguntar Al Salir"

    ''' <summary>
    ''' Updates ModFunction's bAskClose immediately and stores it in the TRUE/FALSE form.
    ''' </summary>
    Private Sub ckPreguntaSalir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPreguntaSalir.CheckedChanged
        xmlGeneral.SetAttribute("ASKCLOSE", ckPreguntaSalir.Checked.ToString.ToUpper)
        bAskClose = ckPreguntaSalir.Checked
    End Sub

#End Region

#Region "Cambio Password"

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If Not bInit Then
            ' The attribute holds ModFunction.Encrypt of the typed text, recomputed on every
            ' keystroke once init is over.
            xmlGeneral.SetAttribute("PASSWORD", ModFunction.Encrypt(txtPassword.Text))
        End If
    End Sub

#End Region

#Region "Cambio Fix X"

    ''' <summary>
    ''' Fix offsets are committed on every value change after init, to FIXX and nFixX. The FixY
    ''' handler below follows the same rule.
    ''' </summary>
    Private Sub nudFixX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFixX.ValueChanged
        If Not bInit Then
            xmlGeneral.SetAttribute("FIXX", nudFixX.Value.ToString)
            nFixX = nudFixX.Value
        End If
    End Sub

#End Region

#Region "Cambio Fix Y"

    Private Sub nudFixY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFixY.ValueChanged
        If Not bInit Then
            xmlGeneral.SetAttribute("FIXY", nudFixY.Value.ToString)
            nFixY = nudFixY.Value
        End If
    End Sub

#End Region

#Region "Cambio Idioma Office"

    Private Sub cboIdioma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIdioma.SelectedIndexChanged
        If Not bInit Then
            ' OFFICETYPE gets LoadID of the chosen item, the same kind of id LoadConfigData
            ' compares against Tipo_Office.
            xmlGeneral.SetAttribute("OFFICETYPE", LoadID(cboIdioma.Text))
        End If
    End Sub

#End Region

End Class
