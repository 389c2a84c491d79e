' Edits one assignment at a time as an XML element, commits it into the in-memory XML_Datos tree
' and writes that tree back to SCHOOL.xml when saved. Selecting a program row in lvLista sets
' sIdPro, sIdDisPro and sIdSexo and lists that row's assignments for the chosen date. The picker
' links fill text boxes with a display Text and an ID Tag, and btSiModificar copies those into the
' element's attributes. The flags bSaved and bAllSaved track unsaved work, bAutomatic suppresses
' interactive validation during batch assignment, and bOneDirection stops the two date pickers
' from feeding each other. btAutomatic drives the same click handlers in sequence for every
' program row.
Imports dormevan.Library
Imports system.Data.oledb
Imports system.Drawing.Design
Imports dormevan.Library.modFunction
Imports System.Xml
Imports System.Collections.Specialized


Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region "Datos de Detalle"


    ''' <summary>
    ''' Commits the edit panel into XML_TMP. An element that already exists is changed in place, so
    ''' its place in XML_Datos is kept. Otherwise a new NODO_Hijo element is created from
    ''' XML_SCHOOL.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        Dim b As Boolean
        InitWait()
        Wait("actualizando datos")
        b = bCalif
        If XML_TMP Is Nothing Then XML_TMP = XML_SCHOOL.CreateElement(NODO_Hijo)
        XML_TMP.SetAttribute("ID", txtId.Text)
        XML_TMP.SetAttribute("ID_PRO", sIdPro)
        ' FECHA uses the current culture's short date format, and lvLista_SelectedIndexChanged
        ' matches on the same format, so the two must stay identical.
        XML_TMP.SetAttribute("FECHA", dtFecha.Value.ToShortDateString())
        ' IDs come from each text box's Tag, which the pickers set, never from its visible Text.
        XML_TMP.SetAttribute("ID_EST", CStr(txtEstudiante.Tag()))
        XML_TMP.SetAttribute("SALA", spSala.Value.ToString.Trim)
        XML_TMP.SetAttribute("ID_ASP", CStr(txtAspecto.Tag()))
        XML_TMP.SetAttribute("ID_MAR", CStr(txtMarco.Tag()))
        XML_TMP.SetAttribute("ID_AYU", CStr(txtAyudante.Tag()))
        XML_TMP.SetAttribute("ID_ESTADO", CStr(txtEstado.Tag()))
        ' The attribute named after NODO_Hijo holds the assignment checkbox. Booleans are stored
        ' as "TRUE" or "FALSE".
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
        ' AddItemA receives both the element and the current ItemA row, so the list view reflects
        ' the committed values.
        AddItemA(XML_TMP, ItemA)
        bSaved = False : bAllSaved = False
        ' In a single-line If every statement after Then is conditional, so only new elements are
        ' appended and bNuevo is reset. Edited elements are already in the tree.
        If bNuevo Then bNuevo = False : XML_Datos.AppendChild(XML_TMP)
        ' Clearing both references makes the next commit start from a fresh element at the Nothing
        ' check above.
        ItemA = Nothing : XML_TMP = Nothing
        CloseWait()
        ' Cross-checks the date's assignments only in manual mode, so batch runs are not
        ' interrupted.
        If Not bAutomatic Then ValidaAOEscuela(dtFecha.Value.ToShortDateString, True)
        paAOs.Visible = False
        paCalificar.Visible = False
    End Sub
    ''' <summary>
    ''' Abandons the edit without touching XML_Datos. bSaved returns to True only if everything had
    ''' been saved before the edit began.
    ''' </summary>
    Private Sub btNoModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing : ItemP = Nothing
        Alter(False, 1)
        paAOs.Visible = False
        paCalificar.Visible = False
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub LoadIcons()
        btAsignar.Image = LoadImg(modFunction.eImage.asignar)
        btAutomatic.Image = LoadImg(eImage.Automatic)
        btBorrar.Image = LoadImg(eImage.borrar)
        btGuardar.Image = LoadImg(eImage.aceptar)
        btModificar.Image = LoadImg(eImage.Modificar)
        btNoModificar.Image = LoadImg(eImage.cancelar)
        btSiModificar.Image = LoadImg(eImage.Modificar)
        btCancelar.Image = LoadImg(eImage.cancelar)
        btCerrar.Image = LoadImg(eImage.cerrar)
        btNoCalificar.Image = LoadImg(eImage.cerrar)
        btCalificar.Image = LoadImg(eImage.calificar)
        btVerCalificar.Image = LoadImg(eImage.calificar)
        btImprimir.Image = LoadImg(eImage.imprimir)
        btTable.Image = LoadImg(eImage.tabla)
        btSeguimiento.Image = LoadImg(eImage.seguimiento)
        btSiModificarD.Image = LoadImg(eImage.Modificar)
        btNoModificarD.Image = LoadImg(eImage.cancelar)
        btAOs.Image = LoadImg(eImage.AdjuntarArchivos)
        btAdd.Image = LoadImg(eImage.calificar)
        btAOClose.Image = LoadImg(eImage.cancelar)
        btAddAo.Image = LoadImg(eImage.AgregarArchivos)
        btHide.Image = LoadImg(eImage.Hide)
    End Sub
    ''' <summary>
    ''' Ignored while bInit is set. Otherwise it mirrors the date into dtFechaB under bOneDirection,
    ''' so dtFechaB's handler does not write it back, and then reloads.
    ''' </summary>
    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        If Not bInit Then
            If Not bOneDirection Then
                bOneDirection = True
                dtFechaB.Value = dtFecha.Value
                bOneDirection = False
            End If
            LoadData()
        End If
    End Sub
    ''' <summary>
    ''' Setting dtFecha here raises its handler, which skips mirroring because the flag is set but
    ''' still calls LoadData.
    ''' </summary>
    Private Sub dtFechaB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaB.ValueChanged
        If Not bOneDirection Then
            bOneDirection = True
            dtFecha.Value = dtFechaB.Value
            bOneDirection = False
        End If
    End Sub
    ''' <summary>
    ''' With unsaved changes, "No" discards them and reloads through LoadTotalData, while "Yes"
    ''' saves through btGuardar_Click, which also shows its confirmation. The hidden table form is
    ''' disposed, and any exception from disposing the form is ignored.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." + vbLf + "¿Desea guardarlos antes de salir?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True : bAllSaved = True : LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        If Not frmT Is Nothing Then frmT.Dispose()
        Try
            Me.Dispose(True)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Tests bSaved, the flag cleared by every commit and restored by btNoModificar when
        ' nothing was pending.
        If Not bSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Cancelar()
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' The flags are set before reloading, so the reloaded state counts as saved.
    ''' </summary>
    Public Sub Cancelar()
        InitWait() : Wait("Cargando datos del sistema")
        bSaved = True : bAllSaved = True
        LoadTotalData() : Me.LoadData()
        CloseWait()
    End Sub
    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Rebuilds SCHOOL.xml from disk, replacing only the NODO section with XML_Datos and the
    ''' CANTICOS section with the in-memory copy. Every other section keeps its contents from the
    ''' file.
    ''' </summary>
    Public Sub Guardar()
        Dim CANTICO As XmlElement, DOC As XmlDocument = New XmlDocument, b As Boolean
        b = False
        Me.Cursor = Cursors.WaitCursor
        DOC = XML_SCHOOL
        ' CANTICOS must be captured before Load, because Load discards the document's current
        ' contents.
        CANTICO = DOC.DocumentElement.SelectSingleNode("CANTICOS")
        DOC.Load(Application.StartupPath & "\SCHOOL.xml")
        DOC.DocumentElement.ReplaceChild(XML_Datos, DOC.DocumentElement.SelectSingleNode(NODO))
        DOC.DocumentElement.ReplaceChild(CANTICO, DOC.DocumentElement.SelectSingleNode("CANTICOS"))
        DOC.Save(Application.StartupPath & "\SCHOOL.xml")

        ' DATA.xml is written only when xmlAspectos has been loaded, and b records whether that
        ' happened.
        DOC = XML_DATA

        If Not xmlAspectos Is Nothing Then
            b = True
            DOC.DocumentElement.ReplaceChild(xmlAspectos, DOC.DocumentElement.SelectSingleNode("ASPXESTS"))
        End If

        If b Then DOC.Save(Application.StartupPath & "\DATA.xml")

        ' Both flags are set only after the files are written.
        bSaved = True : bAllSaved = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub lnkEstado_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstado.LinkClicked
        Dim sText As String = modFunction.SelectState()
        txtEstado.Text = LoadText(sText)
        txtEstado.Tag = LoadID(sText)
    End Sub
    ''' <summary>
    ''' In manual mode a null or empty Text opens the student picker, because VB treats "" as equal
    ''' to Nothing. The picker is filtered by the discourse ID, the room and the sex. In automatic
    ''' mode Text is a bare student ID, which is shown through LoadStudent.
    ''' </summary>
    Private Sub AddStudent(Optional ByVal Text As String = Nothing)
        Dim sText As String
        If Not bAutomatic Then
            If Text = Nothing Then
                sText = modFunction.SelectStudent(sIdDisPro, spSala.Value.ToString, True, CInt(sIdSexo))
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
        ' When the discourse needs no helper, the helper controls are disabled and any helper
        ' already chosen is cleared.
        If Not HelpRequired(sIdDisPro) Then
            lnkAyudante.Enabled = False : btAyu.Enabled = False
            txtAyudante.Text = Nothing : txtAyudante.Tag = Nothing
        Else
            lnkAyudante.Enabled = True : btAyu.Enabled = True
        End If
        ' Validation prompts and the tooltip alert run only for manual selection.
        If Not bAutomatic Then
            ValidaDiscursoEstudiante(txtEstudiante.Tag, sIdDisPro, True)
            AddStudentTip(True)
            ValidaEsts()
        End If
    End Sub
    ''' <summary>
    ''' The tooltip is always refreshed. The popup appears only when the extra info is non-empty and
    ''' WithAlert is True. Errors are shown in a message box rather than rethrown.
    ''' </summary>
    Private Sub AddStudentTip(Optional ByVal WithAlert As Boolean = False)
        Try
            Dim ss As String = LoadStudentAddInfo(txtEstudiante.Tag, True)
            ToolTip.SetToolTip(txtEstudiante, ss)
            If ss <> Nothing Then If WithAlert Then ShowMessage("Estudiante", ss, 3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a student first. Text keeps the whole selection string while Tag gets LoadID's
    ''' result, and bAOChanged keeps bCalif set if grading is later dismissed.
    ''' </summary>
    Private Sub lnkAspecto_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAspecto.LinkClicked
        If txtEstudiante.Text <> Nothing Then
            Dim sText As String = modFunction.SelectAspect(sIdDisPro)
            txtAspecto.Text = sText
            txtAspecto.Tag = LoadID(sText)
            bCalif = True : bAOChanged = True
            If Not bAutomatic Then ValidaAspectoEstudiante(txtEstudiante.Tag, txtAspecto.Tag, True)
        Else
            MessageBox.Show("Debe seleccionar al estudiante.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Choosing a frame also marks the assignment as graded.
    ''' </summary>
    Private Sub lnkMarco_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMarco.LinkClicked
        Dim sText As String = modFunction.SelectMarc()
        txtMarco.Text = modFunction.LoadText(sText)
        txtMarco.Tag = modFunction.LoadID(sText)
        bCalif = True
    End Sub
    Private Sub lnkAyudante_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAyudante.LinkClicked
        AddHelp()
    End Sub
    ''' <summary>
    ''' InStr returns 0 when "*" is absent, so parts without a star get a helper list filtered by
    ''' nHelpSpeech, room and sex. Starred parts use the SelectStudent(True) overload.
    ''' </summary>
    Private Sub AddHelp(Optional ByVal Text As String = Nothing)
        Dim sText As String
        If Text = Nothing Then
            If InStr(txtParte.Text, "*") <= 0 Then
                sText = modFunction.SelectStudent(nHelpSpeech.ToString, spSala.Value.ToString, True, CInt(sIdSexo))
            Else
                sText = modFunction.SelectStudent(True)
            End If
        Else
            sText = Text
        End If
        txtAyudante.Text = modFunction.LoadText(sText)
        txtAyudante.Tag = modFunction.LoadID(sText)
        If Not bAutomatic Then ValidaDiscursoEstudiante(txtAyudante.Tag, nHelpSpeech, True)
    End Sub

    ''' <summary>
    ''' Clicking an already selected row raises no SelectedIndexChanged, so the refresh is forced
    ''' here. btAutomatic also uses this handler to load each row.
    ''' </summary>
    Private Sub lvLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.Click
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
    ''' <summary>
    ''' Toggles the grading panel. Hiding it also hides the AO panel.
    ''' </summary>
    Private Sub btVerCalificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btVerCalificar.Click
        If Not paCalificar.Visible Then
            paCalificar.Visible = True
        Else
            paAOs.Visible = False : paCalificar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grading applies the values through CambiarDatos and re-enables the value panel. With
    ''' ckCompletar checked it also commits at once.
    ''' </summary>
    Private Sub btCalificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCalificar.Click
        bCalif = True
        CambiarDatos()
        paCalificar.Visible = False
        paValues.Enabled = True
        paAOs.Visible = False
        If ckCompletar.Checked Then
            btSiModificar_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Closing the grading panel keeps bCalif when an aspect was chosen.
    ''' </summary>
    Private Sub btNoCalificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNoCalificar.Click
        If Not bAOChanged Then bCalif = False
        paCalificar.Visible = False
        paValues.Enabled = True
        paAOs.Visible = False
    End Sub
    Private Sub lnkSeguimiento_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSeguimiento.LinkClicked
        btSeguimiento_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The date is assigned after Show, so the print form's Load runs before it receives this date.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim fPrint As frmPrintAsig = New frmPrintAsig
        fPrint.Show()
        fPrint.dtFecha.Value = dtFecha.Value
    End Sub
    ''' <summary>
    ''' Column 6 holds the discourse ID and column 7 the sex ID. The helper, aspect and frame
    ''' controls are enabled according to the discourse.
    ''' </summary>
    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
        lvLista.BeginUpdate()
        If lvLista.SelectedItems.Count > 0 Then
            ItemP = lvLista.SelectedItems(0)
            If Not ItemP Is Nothing Then
                sIdPro = Trim(ItemP.Text)
                sIdDisPro = ItemP.SubItems(6).Text
                sIdSexo = ItemP.SubItems(7).Text
                lnkAyudante.Enabled = modFunction.HelpRequired(sIdDisPro)
                btAyu.Enabled = lnkAyudante.Enabled
                lnkAspecto.Enabled = modFunction.CalifRequired(sIdDisPro)
                btNextAO.Enabled = lnkAspecto.Enabled
                lnkMarco.Enabled = lnkAyudante.Enabled
                lvAsignaciones.Items.Clear()
                Dim XML_Understruct As XmlElement
                ' Selects child elements whose ID_PRO and FECHA equal the row ID and the short
                ' date string. For example, ID_PRO='12' matches only elements written with "12"
                ' and the same date format.
                For Each XML_Understruct In XML_Datos.SelectNodes("*[@ID_PRO='" & sIdPro & "' and @FECHA='" & dtFecha.Value.ToShortDateString & "']")
                    ' Resetting ItemA makes AddItemA build a new row for each element.
                    ItemA = Nothing
                    AddItemA(XML_Understruct)
                Next
                modFunction.LViewColumnAutoSize(lvAsignaciones)
            Else
                sIdPro = Nothing : sIdDisPro = Nothing
                lnkAyudante.Enabled = True : lnkAspecto.Enabled = True
                btNextAO.Enabled = True : btAyu.Enabled = True
                lnkMarco.Enabled = True
            End If
        End If
        lvLista.EndUpdate()
    End Sub
    Private Sub btTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btTable.Click
        Dim fT As frmTabla = New frmTabla(True)
        fT.Show()
    End Sub
    ''' <summary>
    ''' The follow-up form gets the date and this form as parent before it is shown, then opens the
    ''' current student's history.
    ''' </summary>
    Private Sub btSeguimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSeguimiento.Click
        Dim fS As frmSeguimiento = New frmSeguimiento
        fS.dFecha = dtFecha.Value
        fS.fParent = Me
        fS.TopMost = True
        fS.Show()
        fS.VerSeguimiento(txtEstudiante.Tag)
    End Sub
    ''' <summary>
    ''' In grading mode this opens the first assignment of the row for editing. Otherwise it starts
    ''' a new assignment. Any exception is ignored.
    ''' </summary>
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        Try
            If pTipo = eType.eCalificar Then
                If lvAsignaciones.Items.Count > 0 Then
                    lvAsignaciones.Items(0).Selected = True
                    btModificar_Click(sender, e)
                End If
            Else
                btAsignar_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The student and helper pairing is checked only when both IDs are set.
    ''' </summary>
    Private Sub ValidaEsts()
        If txtEstudiante.Tag <> Nothing Then
            If txtAyudante.Tag <> Nothing Then ValidaAsignacionEstAyu(txtEstudiante.Tag, txtAyudante.Tag, dtFecha.Value.ToShortDateString, True)
        End If
    End Sub
    ''' <summary>
    ''' Creates the table form once, shrunk, minimized and hidden. btAutomatic reuses it for
    ''' candidate lists, and btCerrar disposes it.
    ''' </summary>
    Private Sub LoadTable()
        If frmT Is Nothing Then
            frmT = New frmTabla(False)
            frmT.Height = 1
            frmT.Width = 1
            frmT.WindowState = FormWindowState.Minimized
            frmT.Show()
            frmT.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes a failing statement skip to the next one instead of stopping the
    ''' batch.
    ''' </summary>
    Private Sub btAutomatic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAutomatic.Click
        On Error Resume Next

        ' Sex filter value passed when requesting helper candidates.
        Const nSexo_Hermano As Integer = 3

        Dim Item As ListViewItem, nCount As Integer = 0, Salas As StringCollection
        bAutomatic = True
        For Each Item In lvLista.Items
            ReleaseMemmory()
            lvLista.SelectedItems.Clear()
            Item.Selected = True
            lvLista_Click(Nothing, Nothing)
            lvLista.Refresh() : Application.DoEvents()
            'Asignaciones faltantes
            'Escuela
            Dim nNumber As Integer = lvAsignaciones.Items.Count
            ' Creates only the missing assignments. For example, if column 5 is "3" and one
            ' assignment exists, nNumber runs from 1 to 2 and adds two.
            For nNumber = nNumber To CInt(ItemP.SubItems(5).Text) - 1
                btAsignar_Click(Nothing, Nothing)
                Call LoadTable()
                ' Asks for a single student candidate for this discourse, room and date.
                Salas = frmT.LoadAutomaticSelection(sIdDisPro, spSala.Value().ToString, 1, dtFecha.Value.ToShortDateString, sIdSexo)
                If Salas.Count <> 0 Then
                    Application.DoEvents()
                    ' The candidate's first ";"-separated field is the student ID.
                    AddStudent(LoadInString(Salas(0), 1, ";"))
                    Application.DoEvents()
                    'Ayudante
                    If lnkAyudante.Enabled Then
                        Dim v As Integer = 0
                        ' Takes the first helper candidate who differs from the student and passes
                        ' the pairing check.
                        Salas = frmT.LoadAutomaticSelection(nHelpSpeech.ToString, spSala.Value().ToString, nSelectionCount, dtFecha.Value.ToShortDateString, nSexo_Hermano)
                        For v = 0 To Salas.Count - 1
                            If txtEstudiante.Tag <> LoadInString(Salas(v), 1, ";") Then
                                If ValidaAsignacionEstAyu(txtEstudiante.Tag, LoadInString(Salas(v), 1, ";"), dtFecha.Value.ToShortDateString, False) Then
                                    AddHelp(LoadInString(Salas(v), 1, ";"))
                                    Application.DoEvents()
                                    Exit For
                                End If
                            End If
                        Next
                        ' A For loop that completes without Exit For leaves v equal to
                        ' Salas.Count, so the first candidate is then used.
                        If v >= Salas.Count Then
                            AddHelp(LoadInString(Salas(0), 1, ";"))
                        End If
                    End If
                    ' Moves to the next aspect and then commits through the same path as a manual
                    ' save.
                    btNextAO_Click(Nothing, Nothing)
                    btSiModificar_Click(Nothing, Nothing)
                    nCount = nCount + 1
                    Application.DoEvents()
                Else
                    ' With no candidate, the empty assignment started by btAsignar_Click is
                    ' abandoned.
                    btNoModificar_Click(Nothing, Nothing)
                End If
            Next
        Next
        bAutomatic = False
        MessageBox.Show("Se han creado " & nCount.ToString & " asignaciones", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Returns 1 when there are no assignments or when their count has reached nSalasMaximas.
    ''' Otherwise it returns the lowest room from 1 to nSalasMaximas not shown in column 2. For
    ''' example, with a maximum of 3 and rooms "1" and "3" used, it returns 2.
    ''' </summary>
    Private Function NextRoom() As Integer
        Dim Sala As Integer = 1, sSala As String, SalasDisp As StringCollection = New StringCollection
        If lvAsignaciones.Items.Count > 0 Then
            If lvAsignaciones.Items.Count >= nSalasMaximas Then
                Sala = 1
            Else
                Dim nCont As Integer = 0
                For nCont = 1 To nSalasMaximas
                    SalasDisp.Add(nCont.ToString)
                Next
                Dim sEn As System.Collections.Specialized.StringEnumerator = SalasDisp.GetEnumerator
                While sEn.MoveNext
                    sSala = sEn.Current
                    If Not SalaEnLista(sSala) Then Sala = Integer.Parse(sSala) : Exit While
                End While
            End If
        End If
        Return Sala
    End Function
    ''' <summary>
    ''' Compares column 2's text exactly with the room string, so "01" would not match "1".
    ''' </summary>
    Private Function SalaEnLista(ByVal Sala As String) As Boolean
        Dim Item As ListViewItem
        For Each Item In lvAsignaciones.Items
            If Item.SubItems(2).Text = Sala Then
                Return True
            End If
        Next : Return False
    End Function
#End Region

End Class
