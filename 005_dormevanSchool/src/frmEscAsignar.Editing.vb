' Handles editing, saving and cancelling of assignment records kept as XML elements, plus an
' automatic mode that fills in assignments without prompts. Selecting a part in lvLista sets
' sIdPro, sIdDisPro and sIdSexo and reloads lvAsignaciones from XML_Datos for that part and date.
' The picker links fill text boxes whose Tag holds the id, and btSiModificar_Click copies those
' values into XML_TMP. Guardar writes XML_Datos back to SCHOOL.xml. The flags bSaved and bAllSaved
' track pending changes for the close and cancel prompts, and bAutomatic turns off interactive
' validation during the automatic run.
Imports dormevan.Library.modFunction

Imports dormevan.Library.modPrintText
Imports System.Xml
Imports System.Collections.Specialized
Imports dormevan.NavigationBar.Env
Imports melteLix

Partial Public Class frmEscAsignar
    Inherits Form

    ''' <summary>
    ''' Commits the pending edit: every field becomes an attribute of XML_TMP, which is created from
    ''' XML_SCHOOL under the NODO_Hijo name when no element is being edited.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        InitWait()
        Wait("actualizando datos")
        Dim bCal As Boolean = bCalif
        If XML_TMP Is Nothing Then
            XML_TMP = XML_SCHOOL.CreateElement(NODO_Hijo)
        End If
        XML_TMP.SetAttribute("ID", txtId.Text)
        XML_TMP.SetAttribute("ID_PRO", sIdPro)
        XML_TMP.SetAttribute("FECHA", dtFecha.Value.ToShortDateString)
        XML_TMP.SetAttribute("ID_EST", CType(txtEstudiante.Tag, String))
        XML_TMP.SetAttribute("SALA", spSala.Value.ToString.Trim)
        XML_TMP.SetAttribute("ID_ASP", CType(txtAspecto.Tag, String))
        XML_TMP.SetAttribute("ID_MAR", CType(txtMarco.Tag, String))
        XML_TMP.SetAttribute("ID_AYU", CType(txtAyudante.Tag, String))

        XML_TMP.SetAttribute("ID_ESTADO", CType(txtEstado.Tag, String))
        ' The checkbox state is stored under an attribute whose name is the same NODO_Hijo value
        ' used as the element name; Boolean.ToString.ToUpper yields "TRUE" or "FALSE".
        XML_TMP.SetAttribute(NODO_Hijo, ckAsignacion.Checked.ToString.ToUpper)
        XML_TMP.SetAttribute("EJERCICIOS", ckEjercicios.Checked.ToString.ToUpper)
        XML_TMP.SetAttribute("CONCLUSION", ckConclusion.Checked.ToString.ToUpper)
        XML_TMP.SetAttribute("TIEMPO", txtTiempo.Text)
        XML_TMP.SetAttribute("MENSAJE", txtMensaje.Text)
        XML_TMP.SetAttribute("COMENTARIO", txtComentario.FlatText)
        XML_TMP.SetAttribute("ENTREGADA", ckEntregada.Checked.ToString.ToUpper)
        XML_TMP.SetAttribute("TEXTO_AD", txtTextoAdicional.Text)
        XML_TMP.SetAttribute("RESET", "FALSE")
        XML_TMP.SetAttribute("COMENTARIOS", spinComments.Value.ToString)
        Alter(False, 1)
        AddItemA(XML_TMP, ItemA)
        ' Clearing both flags makes the cancel and close handlers treat the data as changed until
        ' Guardar runs.
        bSaved = False
        bAllSaved = False
        ' Only a new record is appended to XML_Datos; otherwise no element is appended, and the
        ' edits stay on whatever node XML_TMP refers to.
        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If
        ItemA = Nothing
        XML_TMP = Nothing
        CloseWait()
        ' Validation messages are skipped in automatic mode so the batch loop runs without
        ' dialogs.
        If Not bAutomatic Then ValidaAOEscuela(dtFecha.Value.ToShortDateString, True)
        paAOs.Visible = False
        paCalificar.Visible = False
    End Sub

    ''' <summary>
    ''' Discards the pending edit without writing any attribute.
    ''' </summary>
    Private Sub btNoModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        XML_TMP = Nothing
        ItemP = Nothing
        Alter(False, 1)
        paAOs.Visible = False
        paCalificar.Visible = False
        ' bSaved returns to True only when nothing was left unsaved before this edit began.
        If bAllSaved Then
            bSaved = True
        End If
    End Sub

    ''' <summary>
    ''' Each button image comes from LoadImg with the matching eImage value.
    ''' </summary>
    Private Sub LoadIcons()
        btAsignar.Image = LoadImg(eImage.imgNew)
        btAutomatic.Image = LoadImg(eImage.imgAutomatic)
        btBorrar.Image = LoadImg(eImage.imgDelete)
        btGuardar.Image = LoadImg(eImage.imgSave)
        btModificar.Image = LoadImg(eImage.imgModify)
        btNoModificar.Image = LoadImg(eImage.imgClose)
        btSiModificar.Image = LoadImg(eImage.imgModify)
        btCancelar.Image = LoadImg(eImage.imgClose)
        btCerrar.Image = LoadImg(eImage.imgExit)
        btNoCalificar.Image = LoadImg(eImage.imgExit)
        btCalificar.Image = LoadImg(eImage.imgAdd)
        btVerCalificar.Image = LoadImg(eImage.imgAdd)
        btImprimir.Image = LoadImg(eImage.imgPrint)
        btTable.Image = LoadImg(eImage.imgTable)
        btSeguimiento.Image = LoadImg(eImage.imgSeguimiento)
        btSiModificarD.Image = LoadImg(eImage.imgModify)
        btNoModificarD.Image = LoadImg(eImage.imgClose)
        btAOs.Image = LoadImg(eImage.imgVideo)
        btAdd.Image = LoadImg(eImage.imgAdd)
        btAOClose.Image = LoadImg(eImage.imgClose)
        btAddAo.Image = LoadImg(eImage.imgF)
    End Sub

    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        ' bInit stops the data reload while the form is still being set up.
        If bInit Then Exit Sub
        LoadData()
    End Sub

    ''' <summary>
    ''' On close with pending changes, answering No drops them by reloading through LoadTotalData,
    ''' and Yes saves through btGuardar_Click, which also shows its confirmation. The hidden table
    ''' form is disposed before the form itself.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." + vbLf + "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        If Not frmT Is Nothing Then
            frmT.Dispose()
        End If
        Try
            ' Any exception thrown by Dispose is swallowed.
            Me.Dispose(True)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' The confirmation is asked only when bSaved shows unsaved edits.
        If Not bSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" + vbLf + "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Both flags are set before reloading, so the form counts as saved once LoadTotalData and
    ''' LoadData finish.
    ''' </summary>
    Public Sub Cancelar()
        InitWait()
        Wait("Cargando datos del sistema")
        bSaved = True
        bAllSaved = True
        LoadTotalData()
        LoadData()
        CloseWait()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' XML_AUX is pointed at XML_SCHOOL, so the new XmlDocument is dropped and Load refills the
    ''' shared document from SCHOOL.xml.
    ''' </summary>
    Public Sub Guardar()
        Dim bSave As Boolean
        Dim XML_AUX As New XmlDocument
        Dim xRef As XmlElement
        bSave = False
        Me.Cursor = Cursors.WaitCursor
        XML_AUX = XML_SCHOOL
        ' CANTICOS has to be taken from the in-memory document before Load replaces its contents;
        ' taken after Load it would be the disk copy.
        xRef = XML_AUX.DocumentElement.SelectSingleNode("CANTICOS")
        XML_AUX.Load(Application.StartupPath + "\SCHOOL.xml")
        ' The NODO section read from disk is swapped for the in-memory XML_Datos, and CANTICOS is
        ' swapped back to its captured version before saving.
        XML_AUX.DocumentElement.ReplaceChild(XML_Datos, XML_AUX.DocumentElement.SelectSingleNode(NODO))
        XML_AUX.DocumentElement.ReplaceChild(xRef, XML_AUX.DocumentElement.SelectSingleNode("CANTICOS"))
        XML_AUX.Save(Application.StartupPath + "\SCHOOL.xml")
        ' DATA.xml is written only when xmlAspectos exists; its ASPXESTS section is then replaced
        ' by it.
        XML_AUX = XML_DATA
        If Not xmlAspectos Is Nothing Then
            bSave = True
            XML_AUX.DocumentElement.ReplaceChild(xmlAspectos, XML_AUX.DocumentElement.SelectSingleNode("ASPXESTS"))
        End If
        If bSave Then
            XML_AUX.Save(Application.StartupPath + "\DATA.xml")
        End If
        'Al guardar, los sigientes son al estado 0
        bSaved = True
        bAllSaved = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lnkEstado_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstado.LinkClicked
        Dim sId As String
        ' SelectState returns one string, from which LoadText takes the display text and LoadID
        ' the id kept in Tag.
        sId = SelectState()
        txtEstado.Text = LoadText(sId)
        txtEstado.Tag = LoadID(sId)
    End Sub

    ''' <summary>
    ''' Sets the student. In manual mode Text, when given, is a picker-style string, and otherwise
    ''' the picker is opened. In automatic mode Text is taken as the id itself, and LoadStudent
    ''' provides the display text.
    ''' </summary>
    Private Sub AddStudent(Optional ByVal Text As String = Nothing)
        Dim sText As String
        If Not bAutomatic Then
            If Text = Nothing Then
                sText = SelectStudent(sIdDisPro, spSala.Value.ToString, True, sIdSexo)
            Else
                sText = Text
            End If
            txtEstudiante.Text = LoadText(sText)
            txtEstudiante.Tag = LoadID(sText)
        Else
            sText = Text
            txtEstudiante.Text = LoadStudent(sText, True)
            txtEstudiante.Tag = sText
        End If
        ' The helper is disabled and cleared when the student's LoadStudentSex result equals
        ' SexoSinAyudante and the part title has no "*".
        If LoadStudentSex(txtEstudiante.Tag, True) = SexoSinAyudante _
        AndAlso InStr(txtParte.Text, "*") <= 0 Then
            lnkAyudante.Enabled = False
            btAyu.Enabled = False
            txtAyudante.Text = Nothing
            txtAyudante.Tag = Nothing
        Else
            lnkAyudante.Enabled = True
            btAyu.Enabled = True
        End If
        ' Validation and the info tooltip run only outside automatic mode.
        If Not bAutomatic Then
            ValidaDiscursoEstudiante(txtEstudiante.Tag, sIdDisPro, True)
            AddStudentTip()
            ValidaEsts()
        End If
    End Sub

    ''' <summary>
    ''' The tooltip is always set, even to an empty text, but the popup appears only when extra info
    ''' exists. Any error is shown in a message box.
    ''' </summary>
    Private Sub AddStudentTip()
        Try
            Dim sText As String
            sText = LoadStudentAddInfo(txtEstudiante.Tag, True)
            ToolTip.SetToolTip(txtEstudiante, sText)
            If sText <> Nothing Then
                ShowMessage("Estudiante", sText, 3)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lnkAspecto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAspecto.LinkClicked
        Dim sText As String
        ' An aspect can be picked only after a student; picking one marks the record for grading
        ' and sets bAOChanged.
        If txtEstudiante.Text <> Nothing Then
            sText = SelectAspect(sIdDisPro)
            ' Unlike the other pickers, the whole returned string is shown, and only the id goes
            ' into Tag.
            txtAspecto.Text = sText
            txtAspecto.Tag = LoadID(sText)
            bCalif = True
            bAOChanged = True
            If Not bAutomatic Then
                ValidaAspectoEstudiante(txtEstudiante.Tag, txtAspecto.Tag, True)
            End If
        Else
            MessageBox.Show("Debe seleccionar al estudiante.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub lnkMarco_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMarco.LinkClicked
        Dim sText As String
        sText = SelectMarc()
        txtMarco.Text = LoadText(sText)
        txtMarco.Tag = LoadID(sText)
        bCalif = True
    End Sub

    Private Sub lnkAyudante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAyudante.LinkClicked
        AddHelp()
    End Sub

    ''' <summary>
    ''' With no Text given, the helper picker is filtered by nHelpSpeech, room and sex when the part
    ''' title lacks "*". Otherwise it uses the SelectStudent(True) overload.
    ''' </summary>
    Private Sub AddHelp(Optional ByVal Text As String = Nothing)
        Dim sText As String
        If Text = Nothing Then
            If InStr(txtParte.Text, "*") <= 0 Then
                sText = SelectStudent(nHelpSpeech.ToString, spSala.Value.ToString, True, sIdSexo)
            Else
                sText = SelectStudent(True)
            End If
        Else
            sText = Text
        End If
        txtAyudante.Text = LoadText(sText)
        txtAyudante.Tag = LoadID(sText)
        If Not bAutomatic Then
            ValidaDiscursoEstudiante(txtAyudante.Tag, nHelpSpeech, True)
        End If
    End Sub

    Private Sub lvLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.Click
        ' Re-runs the selection logic, so clicking an already selected row still reloads its
        ' assignments; automatic mode calls this with Nothing arguments.
        lvLista_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub lvAsignaciones_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAsignaciones.Disposed

    End Sub

    Private Sub lvAsignaciones_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAsignaciones.DoubleClick
        btModificar_Click(sender, e)
    End Sub

    Private Sub lvAsignaciones_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvAsignaciones.ColumnClick
        LViewOrder(lvAsignaciones, e.Column)
    End Sub

    Private Sub btVerCalificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerCalificar.Click
        ' Toggles the grading panel; closing it also hides the AO panel.
        If Not paCalificar.Visible Then
            paCalificar.Visible = True
        Else
            paAOs.Visible = False
            paCalificar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the grading values through CambiarDatos. When ckCompletar is checked, the record is
    ''' committed at once through btSiModificar_Click.
    ''' </summary>
    Private Sub btCalificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalificar.Click
        bCalif = True
        CambiarDatos()
        paCalificar.Visible = False
        paValues.Enabled = True
        paAOs.Visible = False
        If ckCompletar.Checked = True Then
            btSiModificar_Click(sender, e)
        End If
    End Sub

    Private Sub btNoCalificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoCalificar.Click
        ' bCalif stays True when an aspect was picked, so that choice is not dropped by closing
        ' the panel.
        If Not bAOChanged Then bCalif = False
        paCalificar.Visible = False
        paValues.Enabled = True
        paAOs.Visible = False
    End Sub

    Private Sub lnkSeguimiento_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSeguimiento.LinkClicked
        btSeguimiento_Click(sender, e)
    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btImprimir.Click
        ' The print form's date is set after Show, once the form is on screen.
        Dim frmPrint As New frmPrintAsig
        frmPrint.Show()
        frmPrint.dtFecha.Value = dtFecha.Value
    End Sub

    ''' <summary>
    ''' Column 6 of the part row holds the discourse id and column 7 the sex id. Together with the
    ''' date, they decide which controls are enabled and which assignments are listed.
    ''' </summary>
    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
        lvLista.BeginUpdate()
        If lvLista.SelectedItems.Count > 0 Then
            ItemP = lvLista.SelectedItems(0)
            If Not ItemP Is Nothing Then
                sIdPro = Trim(ItemP.Text)
                'BuscaID
                sIdDisPro = ItemP.SubItems(6).Text
                sIdSexo = ItemP.SubItems(7).Text
                lnkAyudante.Enabled = HelpRequired(sIdDisPro)
                btAyu.Enabled = lnkAyudante.Enabled
                lnkAspecto.Enabled = CalifRequired(sIdDisPro)
                btNextAO.Enabled = lnkAspecto.Enabled
                lnkMarco.Enabled = lnkAyudante.Enabled
                lvAsignaciones.Items.Clear()
                Dim xEstudiante As XmlElement
                ' The filter matches attributes by exact string, for example "*[@ID_PRO='12' and
                ' @FECHA='<short date>']". FECHA is written with the same ToShortDateString call,
                ' so stored and queried dates use the same format.
                For Each xEstudiante In XML_Datos.SelectNodes("*[@ID_PRO='" + sIdPro + "' and @FECHA='" + dtFecha.Value.ToShortDateString + "']")
                    ' ItemA is cleared before each call and Nothing is passed as the row for each
                    ' matching element.
                    ItemA = Nothing
                    AddItemA(xEstudiante, Nothing)
                Next
                LViewColumnAutoSize(lvAsignaciones, Nothing)
            Else
                ' Reached only when the first selected entry is Nothing; every link is then
                ' enabled again and the ids are cleared.
                sIdPro = Nothing
                sIdDisPro = Nothing
                lnkAyudante.Enabled = True
                lnkAspecto.Enabled = True
                btNextAO.Enabled = True
                btAyu.Enabled = True
                lnkMarco.Enabled = True
            End If
        End If
        lvLista.EndUpdate()
    End Sub

    Private Sub btTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTable.Click
        Dim f As New frmTabla(True)
        f.Show()
    End Sub

    Private Sub btSeguimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSeguimiento.Click
        ' The follow-up window stays on top and opens on the current student id taken from Tag.
        Dim F As New dormevan.Library.frmSeguimiento
        F.dFecha = dtFecha.Value
        F.fParent = Me
        F.TopMost = True

        F.Show()

        F.VerSeguimiento(txtEstudiante.Tag)
    End Sub

    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btAsignar_Click(sender, e)
    End Sub

    Private Sub ValidaEsts()
        ' The student and helper pair is checked only when both ids are set.
        If txtEstudiante.Tag <> Nothing AndAlso txtAyudante.Tag <> Nothing Then
            ValidaAsignacionEstAyu(CType(txtEstudiante.Tag, String), CType(txtAyudante.Tag, String), dtFecha.Value.ToShortDateString, True)
        End If
    End Sub

    Private Sub LoadTable()
        ' Creates the table form once, shows it minimized at 1x1 and then hides it, so automatic
        ' mode can query it; btCerrar_Click disposes it.
        If frmT Is Nothing Then
            frmT = New frmTabla(False)
            frmT.Height = 1
            frmT.Width = 1
            frmT.WindowState = FormWindowState.Minimized
            frmT.Show()
            frmT.Visible = False
        End If
    End Sub

    Private Sub btAutomatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAutomatic.Click
        ' On Error Resume Next makes any failing statement be skipped, so one bad part does not
        ' stop the batch.
        On Error Resume Next
        Dim ItemLista As ListViewItem
        Dim Cant As Integer = 0

        bAutomatic = True
        For Each ItemLista In lvLista.Items
            ReleaseMemmory()
            lvLista.SelectedItems.Clear()
            ItemLista.Selected = True
            lvLista_Click(Nothing, Nothing)
            lvLista.Refresh()
            Application.DoEvents()

            ' New assignments are added until the part's count in column 5 is reached. For
            ' example, with 1 listed and a column value of "3", nAsig runs from 1 to 2 and creates
            ' two.
            For nAsig As Integer = lvAsignaciones.Items.Count To CInt(ItemP.SubItems(5).Text) - 1
                btAsignar_Click(Nothing, Nothing)
                LoadTable()
                ' Asks the table for one student candidate; each entry is ";"-separated, and
                ' LoadInString takes the first field as the id.
                Dim sPos As StringCollection = frmT.LoadAutomaticSelection(sIdDisPro, spSala.Value.ToString, 1, dtFecha.Value.ToShortDateString, sIdSexo)
                'GenerarSelección Automática
                If sPos.Count <> 0 Then
                    Application.DoEvents()
                    Dim nPos As Integer
                    AddStudent(LoadInString(sPos.Item(0), 1, ";"))
                    Application.DoEvents()
                    If lnkAyudante.Enabled = True Then
                        nPos = 0
                        ' Helper candidates: nSelectionCount of them, requested with sex code "3".
                        ' The first one that is not the student and passes ValidaAsignacionEstAyu
                        ' without prompts is used.
                        sPos = frmT.LoadAutomaticSelection(nHelpSpeech.ToString, spSala.Value.ToString, nSelectionCount, dtFecha.Value.ToShortDateString, "3")
                        For nPos = 0 To sPos.Count - 1
                            If txtEstudiante.Tag <> LoadInString(sPos.Item(nPos), 1, ";") Then
                                If ValidaAsignacionEstAyu(CType(txtEstudiante.Tag, String), LoadInString(sPos.Item(nPos), 1, ";"), CType(dtFecha.Value.ToShortDateString, String), False) Then
                                    AddHelp(LoadInString(sPos.Item(nPos), 1, ";"))
                                    Application.DoEvents()
                                    Exit For
                                End If
                            End If
                        Next

                        ' After the loop nPos is the exit index plus 1, or Count plus 1 when no
                        ' candidate was accepted. The first candidate is used when this exceeds
                        ' Count.
                        nPos += 1

                        If nPos > sPos.Count Then AddHelp(LoadInString(sPos.Item(0), 1, ";"))
                    End If

                    ' Moves the aspect on through btNextAO_Click, then commits the record and
                    ' counts it.
                    btNextAO_Click(Nothing, Nothing)

                    btSiModificar_Click(Nothing, Nothing)
                    Cant += 1
                    Application.DoEvents()
                Else
                    ' With no student candidate, the pending new record is discarded.
                    btNoModificar_Click(Nothing, Nothing)
                End If
            Next
        Next
        ' Cant counts only committed records, and bAutomatic is cleared before the summary is
        ' shown.
        bAutomatic = False
        MessageBox.Show("Se han creado " + Cant.ToString + " asignaciones", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns the lowest room from 1 to nSalasMaximas that is not yet in column 2 of
    ''' lvAsignaciones. It returns 1 when the list is empty, already has nSalasMaximas rows or more,
    ''' or uses every room. Example: with 3 rooms and "1" and "3" taken, it returns 2.
    ''' </summary>
    Private Function NextRoom() As Integer
        Dim Sala As Integer = 1
        Dim sSala As String
        Dim iSala As StringCollection = New StringCollection
        If lvAsignaciones.Items.Count > 0 Then
            If lvAsignaciones.Items.Count >= nSalasMaximas Then
                Sala = 1
                Return Sala
            End If
            For nSala As Integer = 1 To nSalasMaximas
                iSala.Add(nSala.ToString)
            Next
            For Each sSala In iSala
                If Not SalaEnLista(sSala) Then
                    Sala = Integer.Parse(sSala)
                    Exit For
                End If
            Next
        End If
        Return Sala
    End Function

    ''' <summary>
    ''' Compares column 2 as text, so only an exact string such as "2" matches.
    ''' </summary>
    Private Function SalaEnLista(ByVal Sala As String) As Boolean
        Dim Item As ListViewItem
        For Each Item In lvAsignaciones.Items
            If Item.SubItems(2).Text = Sala Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
