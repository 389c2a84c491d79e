' Implements the form's handlers for picking students and helpers, advancing a student through
' aspect items, editing per-aspect detail notes, timing a talk and showing the day's parts for a
' chosen room. Student lists come from modFunction as semicolon-separated strings, are wrapped
' into an XML element for SelectStudent, and the choice is passed to AddStudent or AddHelp. The
' two room selectors stay in step through the bOneDirection flag, and a change of room rebuilds
' slPartes from the XML_Datos_Pro and XML_Datos nodes for the date in dtFecha. Clicking a part in
' slPartes selects its rows in lvLista and lvAsignaciones. The stopwatch runs on a background
' thread that redraws the label on the UI thread.
Imports dormevan.Library.modFunction
Imports System.Xml
Imports System.Collections.Specialized
Imports System.Threading
Imports System.Drawing.Printing
Imports dormevan.Library.Publicadores
Imports dormevan.Library

Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Enum eType
        eAsignar
        eCalificar
    End Enum

    '007 cronometro

#End Region

#Region "Ultima lista"
    Private Sub btNextAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNextAO.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim sIdEst As String
            Dim sIdAso As String

            ' The student ID is read from the Tag, but the check below uses the visible Text, so
            ' an empty name stops the handler even if a Tag is set.
            sIdEst = CType(txtEstudiante.Tag, String)

            If txtEstudiante.Text = Nothing Then
                MessageBox.Show("Debe seleccionar al estudiante.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Nothing happens unless the current part is graded; LoadNextAO gives the next aspect
            ' ID for this student, or Nothing when none is left.
            If modFunction.SeCalifica(sIdDisPro) Then
                sIdAso = LoadNextAO(sIdEst, sIdDisPro)

                If sIdAso <> Nothing Then
                    txtAspecto.Text = LoadAspect(sIdAso, False)
                    txtAspecto.Tag = sIdAso

                    ' The flags are raised before validation so that ValidaAspectoEstudiante and
                    ' later saves see the aspect as chosen for grading.
                    bCalif = True
                    bAOChanged = True

                    ValidaAspectoEstudiante(CType(txtEstudiante.Tag, String), CType(txtAspecto.Tag, String), True)
                Else
                    ' Only a Yes answer resets the student's aspect table, with a wait window
                    ' shown while it runs; No leaves the aspect box unchanged.
                    If MessageBox.Show("El estudiante ha completado todos los aspectos de oratoria" & vbLf & "Desea resetear la lista de aspectos para indicar que puede volver a presentar la lista completa de aspectos?", "Aspectos de Oratoria", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        modFunction.InitWait()
                        modFunction.Wait("Reiniciando la tabla de aspectos de oratoria del estudiante: " & txtEstudiante.Text)
                        ResetAOStudent(CType(txtEstudiante.Tag, String))
                        CloseWait()
                    End If
                End If
            End If
        Catch ex As Exception

        Finally
            ' The cursor is restored whatever happens; any exception is discarded, so a failed
            ' lookup simply leaves the fields as they were.
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Estudiantes"

    Private Sub lnkEstudiante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstudiante.LinkClicked
        AddStudent(Nothing)
    End Sub

    Private Sub btEst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEst.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim dF As Date

            ' LoadTable runs before the selection, so the candidate list is built from freshly
            ' loaded data.
            dF = modFunction.LoadLastSpeechDate()
            LoadTable()

            ' Candidates are filtered by the current part, the room in spSala, the configured
            ' count and the sex ID; AddStudent runs only when the selector returns a non-empty
            ' string.
            Dim sList As StringCollection = modFunction.LoadNextSelection(sIdDisPro, spSala.Value.ToString, modFunction.nSelectionCount, sIdSexo)
            Dim sEstudiante As String = SelectStudent(xmlList(sList), True)

            If Not sEstudiante Is Nothing AndAlso sEstudiante.Length > 0 Then
                AddStudent(sEstudiante)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Turns each "ID;NOMBRE;ULTIMA" string into a LIST element under a LISTS root; for example
    ''' "7;Name;x" becomes LIST ID="7" NOMBRE="Name" ULTIMA="x". The elements are created by the
    ''' XML_DATA document but attached only to the returned root, not to that document.
    ''' </summary>
    Private Function xmlList(ByVal sList As StringCollection) As XmlElement
        Dim xmlLista As XmlElement

        Dim xmlNewElement As XmlElement
        xmlLista = modFunction.XML_DATA.CreateElement("LISTS")

        Dim value As String

        For Each value In sList
            xmlNewElement = modFunction.XML_DATA.CreateElement("LIST")
            xmlNewElement.SetAttribute("ID", LoadInString(value, 1, ";"))
            xmlNewElement.SetAttribute("NOMBRE", LoadInString(value, 2, ";"))
            xmlNewElement.SetAttribute("ULTIMA", LoadInString(value, 3, ";"))
            xmlLista.AppendChild(xmlNewElement)
        Next value
        Return xmlLista
    End Function

    Private Sub btAyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAyu.Click
        Try

            Cursor = Cursors.WaitCursor

            Dim sList As StringCollection
            Dim sAyudante As String

            LoadTable()
            ' InStr returns 0 when "*" is absent; a part title with "*" drops the speech and room
            ' filters and asks for sex ID "3" instead of sIdSexo.
            If InStr(txtParte.Text, "*") <= 0 Then
                sList = LoadNextSelection(nHelpSpeech, spSala.Value.ToString, modFunction.nSelectionCount, sIdSexo)
            Else
                sList = LoadNextSelection("", "", modFunction.nSelectionCount, "3")
            End If

            sAyudante = SelectStudent(xmlList(sList), True)

            If Not sAyudante Is Nothing AndAlso sAyudante.Length > 0 Then
                AddHelp(sAyudante)

                ' The selection string is split into display text and ID, which the helper box
                ' keeps in Text and Tag.
                txtAyudante.Text = LoadText(sAyudante)
                txtAyudante.Tag = LoadID(sAyudante)
            End If

            ' Validation of both students is skipped during automatic assignment.
            If Not bAutomatic Then
                ValidaEsts()
            End If

        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Texto adicional"

    ''' <summary>
    ''' The text goes into a modal dialog with printing off and is copied back when the dialog
    ''' closes, whatever the user did, before the dialog is disposed.
    ''' </summary>
    Private Sub lnkTextoAdic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTextoAdic.LinkClicked
        Dim frmText As New frmTextoAdicional
        frmText.Print = False
        frmText.Texto = txtTextoAdicional.Text
        frmText.ShowDialog()
        txtTextoAdicional.Text = frmText.Texto
        frmText.Dispose()
    End Sub

#End Region

#Region "Recordatorio"

    Private Sub lnkOracion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim sEst As String

        sEst = SelectStudentOracion(True, True)
        ' Both lookups must succeed or the handler quits without a change; the date is matched as
        ' ToShortDateString in the current culture, so FECHA must have been stored in the same
        ' format.
        Dim xmlOracion As XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        If xmlOracion Is Nothing Then Exit Sub
        xmlOracion = xmlOracion.SelectSingleNode("*[@FECHA='" + dtFecha.Value.ToShortDateString + "']")
        If xmlOracion Is Nothing Then Exit Sub
        ' Only the ID part of the selection string is stored, and bAllSaved is cleared so the
        ' change counts as unsaved.
        xmlOracion.SetAttribute("ORACION", LoadID(sEst))

        bAllSaved = False
    End Sub

#End Region

#Region "Datos"

    Private Sub CambiarDatos()
        Try
            ' Only the normal state is promoted to the final state; any other state is kept, but
            ' the delivered check box is set in every case.
            If txtEstado.Tag = nNormalState Then
                txtEstado.Tag = nFinalState
                txtEstado.Text = LoadState(nFinalState, True)
            End If

            ckEntregada.Checked = True
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Tips"

    Private Sub txtEstudiante_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstudiante.MouseHover
        AddStudentTip(False)
    End Sub

#End Region

#Region "Ajustes"

    Private Sub AjustaControlFecha()
        Try
            paFecha.Left = lvLista.Left
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHide.Click
        Try
            ' Collapsing the lists shows paFechaB in their place, and the tooltip always names
            ' what the next click will do.
            If SplitContainer1.Panel2Collapsed Then
                SplitContainer1.Panel2Collapsed = False
                paFechaB.Visible = False
                ToolTip.SetToolTip(btHide, "Ocultar listados y visualizar únicamente las asignaciones")
            Else
                SplitContainer1.Panel2Collapsed = True
                paFechaB.Visible = True
                ToolTip.SetToolTip(btHide, "Mostrar los listados detallados de las partes")
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Tiempo"

    '007 cronometro
    Private Sub lblTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTime.Click
        Try
            ' The first click starts a new stopwatch and a display thread; the next click aborts
            ' the thread, stops the watch and writes the final time.
            If Not oSW.IsRunning Then
                oSW = Stopwatch.StartNew
                lblTime.ForeColor = Color.Red
                th = New Thread(AddressOf ShowTime)
                th.Start()
            Else
                th.Abort()
                oSW.Stop()
                ' Only the Minutes and Seconds components are shown; 75 s gives "01:15", and 1 h 2
                ' min 5 s gives "02:05" because hours are dropped.
                lblTiempo.Text = oSW.Elapsed.Minutes.ToString.PadLeft(2, "0") & ":" & oSW.Elapsed.Seconds.ToString.PadLeft(2, "0")
                lblTime.ForeColor = Color.Blue
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowTime()
        Try
            ' Runs on the worker thread until the stopwatch stops; from there InvokeRequired is
            ' true, so each pass redraws the label through UpdateTime on the UI thread.
            While oSW.IsRunning
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf UpdateTime))
                Else
                    lblTiempo.Text = oSW.Elapsed.Minutes.ToString.PadLeft(2, "0") & ":" & oSW.Elapsed.Seconds.ToString.PadLeft(2, "0")
                    lblTiempo.Refresh()
                    modFunction.ReleaseMemmory()
                End If

            End While
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called on the UI thread through Invoke from ShowTime; it uses the same mm:ss format as the
    ''' stop branch.
    ''' </summary>
    Private Sub UpdateTime()
        lblTiempo.Text = oSW.Elapsed.Minutes.ToString.PadLeft(2, "0") & ":" & oSW.Elapsed.Seconds.ToString.PadLeft(2, "0")
        lblTiempo.Refresh()
        modFunction.ReleaseMemmory()
    End Sub
#End Region

#Region "Detalle AO"

    Private Sub btAOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAOs.Click
        Try
            ' Acts as a toggle: a visible panel is hidden, otherwise the detail list is reloaded
            ' first so it reflects the current aspect when the panel opens.
            If paAOs.Visible Then
                paAOs.Visible = False
                Exit Sub
            End If

            CargaDetalleAO()
            paAOs.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CargaDetalleAO()
        Dim xmlAtt As XmlElement

        lvDetalle.BeginUpdate()
        Try
            lvDetalle.Items.Clear()
            ' With no aspect in the Tag the list is left empty; otherwise only detail nodes whose
            ' ID_ASP equals that aspect ID are listed.
            If txtAspecto.Tag <> "" Then
                For Each xmlAtt In XML_Datos_Det.SelectNodes("*[@ID_ASP=" + txtAspecto.Tag + "]")
                    AddItemD(xmlAtt)
                Next xmlAtt
                modFunction.AjustaColumnas(lvDetalle, "ID", False, 0, Nothing)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' EndUpdate is in Finally so the list view is redrawn even after an error.
            lvDetalle.EndUpdate()
        End Try

    End Sub

    Private Sub AddItemD(ByVal xmlNodo As XmlElement)
        On Error Resume Next

        ' Columns are name, detail text (kept in an attribute with the same name as the node),
        ' page and ID; On Error Resume Next lets a failing row be skipped.
        With lvDetalle.Items.Add(xmlNodo.GetAttribute("NOMBRE"))
            .SubItems.Add(xmlNodo.GetAttribute(NODO_Hijo_Det))
            .SubItems.Add(xmlNodo.GetAttribute("PAGINA"))
            .SubItems.Add(xmlNodo.GetAttribute("ID"))
        End With
        Exit Sub

    End Sub

    Private Sub btDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAOClose.Click
        ' The close button reuses the toggle; while the panel is open that hides it.
        btAOs_Click(sender, e)
    End Sub

    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Try
            Dim lvi As ListViewItem
            Dim sText As String
            Dim sSplit As String

            sSplit = vbLf
            ' Each checked item's first column is followed by a line feed; with "A" and "B"
            ' checked the comment gains LF + "A" LF + "B" LF.
            For Each lvi In lvDetalle.CheckedItems
                sText = sText + lvi.SubItems(0).Text + sSplit
            Next lvi

            txtComentario.FlatText += sSplit + sText
            txtComentario.Refresh()
            modFunction.ReleaseMemmory()
            paAOs.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the entry panel with empty fields so nothing from an earlier entry is carried over.
    ''' </summary>
    Private Sub btAddAo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddAo.Click
        paDetalle.Visible = True
        txtNombreD.Text = ""
        txtPagina.Text = ""
        txtDetalleD.Text = ""
    End Sub

    Private Sub btNoModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificarD.Click
        paDetalle.Visible = False
    End Sub

    Private Sub btSiModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificarD.Click
        Try
            Dim sID_Clase As String

            ' The new ID is computed among nodes sharing this aspect's ID_ASP, so numbering is per
            ' aspect.
            sID_Clase = NewIDMultiple(XML_Datos_Det, "ID", "ID_ASP", txtAspecto.Tag)

            Dim xmlNewElement = XML_DATA.CreateElement(NODO_Hijo_Det)
            xmlNewElement.SetAttribute("ID", CType(sID_Clase, String))
            xmlNewElement.SetAttribute("ID_ASP", txtAspecto.Tag)

            xmlNewElement.SetAttribute("PAGINA", txtPagina.Text)
            xmlNewElement.SetAttribute("NOMBRE", txtNombreD.Text)
            xmlNewElement.SetAttribute(NODO_Hijo_Det, txtDetalleD.Text)
            ' The node is appended to XML_Datos_Det and added straight to the list view, without
            ' reloading the list.
            XML_Datos_Det.AppendChild(xmlNewElement)

            AddItemD(xmlNewElement)

            paDetalle.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

#Region "Selector Touch"

    Private Sub spSalas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spSalas.ValueChanged
        ' During initialization a change neither mirrors to the other selector nor reloads the
        ' parts.
        If bInit Then Exit Sub

        ' bOneDirection stops the two handlers from calling each other; when spSalasB drives the
        ' change, this handler skips the copy back but still reloads the parts.
        If Not bOneDirection Then
            bOneDirection = True
            spSalasB.Value = spSalas.Value
            bOneDirection = False
        End If

        'cambiar las partes
        Try
            CargaParteTouch()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub spSalasB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spSalasB.ValueChanged
        If Not bOneDirection Then
            bOneDirection = True
            spSalas.Value = spSalasB.Value
            bOneDirection = False
        End If
    End Sub

    ''' <summary>
    ''' For every program node on the selected date, each assignment with the same program ID, date
    ''' and room becomes one slPartes entry; dates are compared as short-date strings.
    ''' </summary>
    Private Sub CargaParteTouch()
        Dim xmlDis As XmlElement
        Dim sAsp As String
        Dim sMarc As String
        Dim xmlAtt As XmlElement

        Try
            slPartes.Clear()
            For Each xmlDis In XML_Datos_Pro.SelectNodes("*[@FECHA='" & CType(dtFecha.Value, DateTime).ToShortDateString & "']")
                For Each xmlAtt In XML_Datos.SelectNodes("*[@ID_PRO='" & xmlDis.GetAttribute("ID") & "' and @FECHA='" & CType(dtFecha.Value, DateTime).ToShortDateString & "' and @SALA ='" & spSalas.Value.ToString & "']")
                    sAsp = Nothing
                    sMarc = Nothing
                    ' Aspect and mark text are looked up only when their IDs are present; if a
                    ' lookup throws, the aspect text becomes empty and the entry is still added.
                    Try
                        If xmlAtt.GetAttribute("ID_ASP") <> "" Then
                            sAsp = LoadAspect(xmlAtt.GetAttribute("ID_ASP"), False)
                        End If
                        If xmlAtt.GetAttribute("ID_MAR") <> "" Then
                            sMarc = LoadMarc(xmlAtt.GetAttribute("ID_MAR"), True)
                        End If
                    Catch ex As Exception
                        sAsp = ""

                    End Try

                    slPartes.Add(xmlDis.GetAttribute("ID"), xmlAtt.GetAttribute("ID"), LoadDiscSiglas(xmlDis.GetAttribute("ID_DIS")), LoadStudent(xmlAtt.GetAttribute("ID_EST"), True), LoadStudent(xmlAtt.GetAttribute("ID_AYU"), True), xmlDis.GetAttribute("TITULO"), xmlDis.GetAttribute("FUENTE"), sAsp, sMarc)

                    modFunction.ReleaseMemmory()
                Next xmlAtt
                modFunction.ReleaseMemmory()
            Next xmlDis

        Catch ex As Exception
            MsgBox("CargaParteTouch " & ex.Message)
        End Try

    End Sub

    Private Sub LiberaSeleccion()
        Dim lvi As ListViewItem
        Try
            ' Clears selection in both lists so that a click in slPartes leaves only its own rows
            ' selected.
            For Each lvi In lvLista.Items
                lvi.Selected = False
                modFunction.ReleaseMemmory()
            Next lvi
            For Each lvi In lvAsignaciones.Items
                lvi.Selected = False
                modFunction.ReleaseMemmory()
            Next lvi
        Catch ex As Exception

        End Try
    End Sub

    Private Sub slPartes_ItemClick(ByVal sender As dormevanSpeech) Handles slPartes.ItemClick
        Try
            LiberaSeleccion()

            ' The first row whose text equals the part ID is selected and scrolled into view; the
            ' same is done in lvAsignaciones with the assignment ID.
            For Each lvi As ListViewItem In lvLista.Items
                If lvi.Text = sender.IdParte.ToString Then
                    lvi.Selected = True
                    lvi.EnsureVisible()
                    Exit For
                End If
            Next
            For Each lvi As ListViewItem In lvAsignaciones.Items
                If lvi.Text = sender.IdAsignacion.ToString Then
                    lvi.Selected = True
                    lvi.EnsureVisible()
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub slPartes_ItemDoubleClick(ByVal sender As dormevanSpeech) Handles slPartes.ItemDoubleClick
        Try
            ' The row is selected first so the assignments list's double-click handler, called
            ' here with Nothing for both arguments, works on this part.
            slPartes_ItemClick(sender)
            modFunction.ReleaseMemmory()
            lvAsignaciones_DoubleClick(Nothing, Nothing)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub spSalas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spSalas.Load

    End Sub

    Private Sub spSalasB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spSalasB.Load

    End Sub

#End Region

End Class
