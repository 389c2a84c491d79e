' Drives the form's helper actions: choosing a student or assistant from a candidate list, moving
' the student on to the next aspect, timing a presentation, and browsing or adding detail notes
' for the current aspect. Candidate lists come from Library.modFunction as ';'-separated strings.
' xmlList turns them into an XML element for SelectStudent, and the chosen entry goes to
' AddStudent or AddHelp. The aspect ID held in txtAspecto.Tag links the aspect buttons to the rows
' in XML_Datos_Det. The stopwatch oSW is shared by lblTime_Click and the worker thread that runs
' ShowTime.
Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region "Detalle"

    Enum eType
        eAsignar
        eCalificar
    End Enum

#End Region

#Region "Eventos Ayudante"



    Private Sub btNextAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNextAO.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sIDEst = CStr(txtEstudiante.Tag)

            ' VB compares a string with Nothing as if Nothing were "", so an empty student box
            ' takes the warning branch.
            If txtEstudiante.Text <> Nothing Then
                ' A next aspect is looked up only when SeCalifica reports that the current part is
                ' graded; otherwise the click does nothing.
                If Library.modFunction.SeCalifica(sIdDisPro) Then
                    Dim sAO As String = Library.modFunction.LoadNextAO(sIDEst, sIdDisPro)
                    ' A Nothing or empty result means no next aspect is left for this student,
                    ' which leads to the reset prompt.
                    If sAO <> Nothing Then
                        txtAspecto.Text = Library.modFunction.LoadAspect(sAO, False)
                        txtAspecto.Tag = sAO
                        ' Both flags are raised so the rest of the form treats the grading and the
                        ' aspect as changed.
                        bCalif = True
                        bAOChanged = True
                        Library.modFunction.ValidaAspectoEstudiante(CStr(txtEstudiante.Tag), _
                                                                  CStr(txtAspecto.Tag), True)

                    Else
                        ' After a reset, no aspect is loaded here, so the user must click again to
                        ' get the first aspect of the fresh list.
                        Dim strMsg As String = "El estudiante ha completado todos los aspectos de oratoria" + vbLf + _
                         "Desea resetear la lista de aspectos para indicar que puede volver a presentar la lista completa de aspectos?"
                        If MessageBox.Show(strMsg, "Aspectos de Oratoria", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' The wait window is opened before the reset and closed after it, so
                            ' the user sees progress while the student's aspect table is rebuilt.
                            Library.modFunction.InitWait()
                            Library.modFunction.Wait("Reiniciando la tabla de aspectos de oratoria del estudiante: " + txtEstudiante.Text)
                            Library.modFunction.ResetAOStudent(CStr(txtEstudiante.Tag))
                            Library.modFunction.CloseWait()
                        End If
                    End If
                End If
            Else
                MessageBox.Show("Debe seleccionar al estudiante.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lnkEstudiante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstudiante.LinkClicked
        AddStudent(Nothing)
    End Sub

    Private Sub btEst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEst.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim dFechaM As Date
            Dim sList As Specialized.StringCollection

            dFechaM = Library.modFunction.LoadLastSpeechDate
            ' The table is reloaded before candidates are requested, so the selection works on
            ' current data.
            LoadTable()

            ' Candidates are filtered by the part's ID, the room number from spSala, and the sex
            ' kept in sIdSexo, and the list is capped at nSelectionCount entries.
            sList = Library.modFunction.LoadNextSelection(sIdDisPro, spSala.Value.ToString, Library.modFunction.nSelectionCount, sIdSexo)

            Dim sResp As String
            sResp = Library.modFunction.SelectStudent(Me.xmlList(sList), True)
            ' Cancelling the picker gives Nothing or an empty string, and in that case the current
            ' student is left as it is.
            If sResp IsNot Nothing AndAlso _
                sResp.Length > 0 Then
                AddStudent(sResp)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds a LISTS element with one LIST child per candidate, in list order, for the selection
    ''' dialog. An empty collection gives a LISTS element with no children.
    ''' </summary>
    Private Function xmlList(ByVal sList As Specialized.StringCollection) As System.Xml.XmlElement
        Dim xmlLista As System.Xml.XmlElement = Library.modFunction.XML_DATA.CreateElement("LISTS")
        Dim xmlEstudiante As System.Xml.XmlElement

        Dim sStudent As String
        For Each sStudent In sList
            xmlEstudiante = Library.modFunction.XML_DATA.CreateElement("LIST")
            ' Positions 1, 2 and 3 of each ';'-separated entry become the ID, NOMBRE and ULTIMA
            ' attributes.
            xmlEstudiante.SetAttribute("ID", Library.modFunction.LoadInString(sStudent, 1, ";"))
            xmlEstudiante.SetAttribute("NOMBRE", Library.modFunction.LoadInString(sStudent, 2, ";"))
            xmlEstudiante.SetAttribute("ULTIMA", Library.modFunction.LoadInString(sStudent, 3, ";"))
            xmlLista.AppendChild(xmlEstudiante)
        Next
        Return xmlLista
    End Function

    Private Sub btAyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAyu.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim sList As Specialized.StringCollection


            LoadTable()
            ' InStr returns 0 when there is no '*' in the part text. In that case assistants are
            ' filtered by the help speech number, the room and the sex. If there is a '*', the
            ' room and speech filters are left empty and "3" is passed as the sex argument.
            If InStr(txtParte.Text, "*") <= 0 Then
                sList = Library.modFunction.LoadNextSelection(CStr(Library.modFunction.nHelpSpeech), spSala.Value.ToString, Library.modFunction.nSelectionCount, sIdSexo)
            Else
                sList = Library.modFunction.LoadNextSelection("", "", Library.modFunction.nSelectionCount, "3")
            End If

            Dim sResp As String
            sResp = Library.modFunction.SelectStudent(Me.xmlList(sList), True)
            If sResp IsNot Nothing AndAlso _
                sResp.Length > 0 Then
                AddHelp(sResp)

                ' The text box shows the readable text of the chosen entry, and its Tag keeps the
                ' ID for later saves.
                txtAyudante.Text = Library.modFunction.LoadText(sResp)
                txtAyudante.Tag = Library.modFunction.LoadID(sResp)
            End If

            ' Cross-checking of the students is skipped while the form fills itself automatically.
            If Not bAutomatic Then
                ValidaEsts()
            End If
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lnkTextoAdic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTextoAdic.LinkClicked
        Dim frmTextoAdd As New Library.frmTextoAdicional
        frmTextoAdd.Print = False
        frmTextoAdd.Texto = txtTextoAdicional.Text
        frmTextoAdd.ShowDialog()
        ' Texto is copied back however the dialog was closed, so any edit made in it is kept.
        txtTextoAdicional.Text = frmTextoAdd.Texto
    End Sub

    Private Sub lnkOracion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOracion.LinkClicked
        Dim sOracion As String
        sOracion = Library.modFunction.SelectStudentOracion(True, True)

        lnkOracion.Text = "Oración: " + Library.modFunction.LoadText(sOracion)
        lnkOracion.Tag = Library.modFunction.LoadID(sOracion)

        Dim xmlParent As System.Xml.XmlElement
        xmlParent = Library.modFunction.XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        ' The song entry is matched on its FECHA attribute against the short-date text of dtFecha.
        ' If no entry has that date, the chosen prayer is shown on the link but not stored.
        xmlParent = xmlParent.SelectSingleNode("*[@FECHA='" + dtFecha.Value.ToShortDateString + "']")
        If xmlParent Is Nothing Then Exit Sub
        xmlParent.SetAttribute("ORACION", Library.modFunction.LoadID(sOracion))
        ' Clearing bAllSaved marks the XML as changed so that it gets saved later.
        bAllSaved = False

    End Sub 'lnkOracion_LinkClicked

    Private Sub CambiarDatos()
        Try

            ' Only the normal state moves to the final state, and other states are left as they
            ' are. The delivered box is checked in every case.
            If txtEstado.Tag = Library.modFunction.nNormalState Then
                txtEstado.Tag = Library.modFunction.nFinalState
                txtEstado.Text = Library.modFunction.LoadState(CStr(Library.modFunction.nFinalState), True)
            End If
            ckEntregada.Checked = True


        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtEstudiante_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstudiante.MouseHover

        Me.AddStudentTip()

    End Sub

#Region "Tiempo"
    Private Sub lblTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTime.Click
        Try
            ' oSW must already hold a Stopwatch here. The first click starts timing and a display
            ' thread; the second click stops both and writes the final time.
            If Not oSW.IsRunning Then
                oSW = Diagnostics.Stopwatch.StartNew
                lblTime.ForeColor = Color.Red
                th = New Threading.Thread(AddressOf ShowTime)
                th.Start()
            Else
                th.Abort()
                oSW.Stop()

                ' Only the Minutes and Seconds parts of the elapsed time are shown, each padded to
                ' two digits, so 1 min 5 s shows as "01:05" and hours are not shown.
                Me.lblTiempo.Text = CStr(oSW.Elapsed.Minutes.ToString.PadLeft(2, "0"c)) + ":" + CStr(oSW.Elapsed().Seconds.ToString.PadLeft(2, "0"c))
                lblTime.ForeColor = Color.Blue
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowTime()
        Try
            ' On the worker thread InvokeRequired is true, so each pass runs ShowTime on the UI
            ' thread. That call updates the label once and leaves its own loop, and the worker
            ' keeps looping while the stopwatch runs.
            While oSW.IsRunning

                If Me.InvokeRequired Then 'hay otro thread que acceso a la ventana
                    Me.Invoke(New MethodInvoker(AddressOf ShowTime))
                Else
                    Me.lblTiempo.Text = CStr(oSW.Elapsed.Minutes.ToString.PadLeft(2, "0"c)) + ":" + CStr(oSW.Elapsed().Seconds.ToString.PadLeft(2, "0"c))
                    Me.lblTiempo.Refresh()
                    Library.modFunction.ReleaseMemmory()
                    Exit While

                End If
            End While
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "AOs"


    Private Sub btAOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAOs.Click
        Try
            ' The button toggles the panel: a visible panel is hidden, and a hidden panel is
            ' refilled before it is shown.
            If paAOs.Visible Then
                paAOs.Visible = False
                Exit Sub
            End If

            CargaDetalleAO()
            paAOs.Visible = True
        Catch ex As Exception

        End Try
    End Sub

    'Cargar detalle de AO
    Private Sub CargaDetalleAO()
        lvDetalle.BeginUpdate()
        Try
            lvDetalle.Items.Clear()
            ' With no aspect selected the list is left empty. Otherwise the XPath keeps only the
            ' child elements whose ID_ASP equals the aspect ID.
            If txtAspecto.Tag <> "" Then
                For Each xmlDet As Xml.XmlElement In XML_Datos_Det.SelectNodes("*[@ID_ASP=" + txtAspecto.Tag + "]")
                    AddItemD(xmlDet)
                Next
                Library.modFunction.AjustaColumnas(lvDetalle, "ID", False, 0, Nothing)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lvDetalle.EndUpdate()
        End Try
    End Sub

    Private Sub AddItemD(ByVal xmlNodo As System.Xml.XmlElement)
        ' Any attribute read that fails is skipped, so a row may be added with some columns blank.
        On Error Resume Next
        With lvDetalle.Items.Add(xmlNodo.GetAttribute("NOMBRE"))
            ' The column order is name, detail text (the attribute named by NODO_Hijo_Det), page
            ' and ID.
            .SubItems.Add(xmlNodo.GetAttribute(NODO_Hijo_Det))
            .SubItems.Add(xmlNodo.GetAttribute("PAGINA"))
            .SubItems.Add(xmlNodo.GetAttribute("ID"))
        End With
    End Sub

    Private Sub btDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAOClose.Click
        ' The close button reuses the toggle, and since the panel is open when it is clicked, the
        ' toggle hides it.
        Call btAOs_Click(sender, e)
    End Sub


    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Try
            Dim item As ListViewItem, strLista As String, strSalto As String = vbLf
            For Each item In lvDetalle.CheckedItems()
                ' VB concatenation treats the Nothing start value as "". Checked names A and B
                ' give "A\nB\n", which is appended after a further line break.
                strLista += item.SubItems(0).Text + strSalto
            Next

            txtComentario.FlatText += strSalto + strLista
            txtComentario.Refresh()
            Library.modFunction.ReleaseMemmory()
            paAOs.Visible = False

        Catch ex As Exception

        End Try
    End Sub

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
            ' The new ID is requested with ID_ASP scoped to the current aspect, so the count runs
            ' within the details of that aspect.
            Dim strID As String = Library.modFunction.NewIDMultiple(XML_Datos_Det, "ID", "ID_ASP", CStr(txtAspecto.Tag))
            Dim xmlHijo As Xml.XmlElement = Library.modFunction.XML_DATA.CreateElement(NODO_Hijo_Det)
            xmlHijo.SetAttribute("ID", strID)
            xmlHijo.SetAttribute("ID_ASP", CStr(txtAspecto.Tag))
            xmlHijo.SetAttribute("PAGINA", txtPagina.Text)
            xmlHijo.SetAttribute("NOMBRE", txtNombreD.Text)
            xmlHijo.SetAttribute(NODO_Hijo_Det, txtDetalleD.Text)
            XML_Datos_Det.AppendChild(xmlHijo)
            ' The new row is added straight to the list instead of reloading, so it shows even if
            ' the list was filtered by another aspect.
            AddItemD(xmlHijo)
            paDetalle.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

#End Region

#End Region


End Class
