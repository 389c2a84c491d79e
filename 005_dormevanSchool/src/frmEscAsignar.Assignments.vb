' Lists the parts scheduled for the date in dtFecha and edits the assignments made to them.
' LoadData reads the song header and the part rows for that date from the XML stores into lvLista,
' and AddItem and AddItemA turn XML elements into rows of the two lists. btAsignar and btModificar
' set XML_TMP (Nothing for a new record) and call Alter, which fills the values panel and locks
' the rest of the form, or clears the panel and unlocks the form. The shared flags tie these
' together: bInit keeps set-up changes from counting as edits, Texts_Changed clears bSaved, and
' btBorrar clears bSaved and bAllSaved.
Imports dormevan.Library, dormevan.Library.Constantes
Imports melteLix.dormevanFlexMaskEditBox
Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

    Private Sub frmEscAsignar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'Release the objects from memmory
        FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmEscAsignar2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
    End Sub
    ''' <summary>
    ''' The order matters: bInit is still True while the controls get their first values, so setting
    ''' the checkboxes below does not mark the form unsaved through Texts_Changed. bInit is cleared
    ''' only after that, just before LoadData.
    ''' </summary>
    Private Sub Load()
        spSala.Maximum = nSalasMaximas
        ' The handlers, icons and move events are set up on the UI thread before the steps
        ' below run.
        AssignSub()
        LoadIcons()
        AsigMoveEvents()

        spSala.Maximum = nSalasMaximas
        LoadSalas(spSalas)
        ' Starts on a date worked out from the current time and dSchoolDay. LoadData filters by
        ' this date.
        dtFecha.Value = NearWeekDay(Now, dSchoolDay)

        'Release the memory held by object not collected by GC
        ReleaseMemmory()
        ' With bCalificacionPrevia set, the exercise and conclusion boxes start checked. Alter
        ' does the same when it clears the panel.
        If bCalificacionPrevia Then
            ckEjercicios.Checked = True
            ckConclusion.Checked = True
        End If

        ' From here on, any change in the controls wired by AssignSub sets bSaved to False.
        bInit = False
        CenterPanels()
        LoadData()

    End Sub
    Private Sub AsigMoveEvents()
        MoveControl.AsignarEventos(paCalificar, False)
        MoveControl.AsignarEventos(paValues, False)
    End Sub
    Private Sub LoadData()
        On Error Resume Next
        lvLista.Items.Clear()
        lvAsignaciones.Items.Clear()
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Pro = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Pro)
        XML_Datos_Det = XML_DATA.DocumentElement.SelectSingleNode(NODO_Det)
        Dim XMLProg As Xml.XmlElement
        ' Dates are matched as text, so the FECHA attributes must be stored in the same short-date
        ' format that ToShortDateString produces for the current culture.
        XMLProg = XML_Datos_Pro.SelectSingleNode("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']")
        Dim XMLCant As Xml.XmlElement
        XMLCant = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        XMLCant = XMLCant.SelectSingleNode("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']")
        txtDetalle.Text = Nothing
        lblEspecial.Text = ""
        If Not XMLCant Is Nothing Then
            lblCantico.Text = "Cántico: " & XMLCant.GetAttribute("NUMERO")
            lnkOracion.Text = "Oración: " & LoadStudent(XMLCant.GetAttribute("ORACION"), True)
            txtDetalle.Text = XMLCant.GetAttribute(NODO_Hijo_Det)
            If txtDetalle.Text.Length > 0 Then
                txtDetalle.Visible = True
            Else
                txtDetalle.Visible = False
            End If
            If CBool(XMLCant.GetAttribute("REPASO")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Repaso"
            ElseIf CBool(XMLCant.GetAttribute("VISITA")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Visita"
            ElseIf XMLCant.GetAttribute("ASAMBLEA") <> Nothing AndAlso CBool(XMLCant.GetAttribute("ASAMBLEA")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Asamblea"
            End If
        Else
            lblCantico.Text = Nothing
            txtDetalle.Visible = False
            lblEspecial.Visible = False
            lnkOracion.Text = "Oración: "
        End If
        ' When no part is scheduled for the date, the editing controls are disabled and the method
        ' returns before filling lvLista. The list stays empty because it was cleared at the top.
        If Not XMLProg Is Nothing Then
            gbNormal.Enabled = True
            paNormal.Enabled = True
            btGuardar.Enabled = True
            btCancelar.Enabled = True
        Else
            gbNormal.Enabled = False
            paNormal.Enabled = False
            btGuardar.Enabled = False
            btCancelar.Enabled = False
            Exit Sub
        End If
        Dim xmlNodo As System.Xml.XmlElement

        lvLista.BeginUpdate()
        ' Every part element for the date becomes a new row: AddItem is called without an Item, so
        ' it appends.
        For Each xmlNodo In XML_Datos_Pro.SelectNodes("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']")
            AddItem(xmlNodo)
        Next
        LViewColumnAutoSize(lvLista, Nothing)
        lvLista.EndUpdate()
        'Release the memory held by object not collected by GC
        ReleaseMemmory()
    End Sub
    ''' <summary>
    ''' Builds or refreshes a lvLista row with a fixed column layout: 0 ID, 1 part type text, 2
    ''' title, 3 source, 4 sex text, 5 allowed assignment count, 6 raw ID_DIS, 7 raw SEXO_EST. Alter
    ''' relies on columns 1, 2, 3 and 6. When Item is Nothing, a new row is added and handed back
    ''' through ByRef. Otherwise an existing row, which must already have eight columns, is
    ''' overwritten in place.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As System.Windows.Forms.ListViewItem = Nothing)
        On Error Resume Next
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(LoadDiscType(CStr(xmlNodo.GetAttribute("ID_DIS")), True))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("TITULO")))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("FUENTE")))
            Item.SubItems.Add(LoadSex(CStr(xmlNodo.GetAttribute("SEXO_EST")), True))
            ' Column 5 gets nSalasMaximas when LoadDisCant reports more than 1 for this part type,
            ' otherwise "1". For example, a result of "2" with nSalasMaximas = 3 shows "3".
            If CDbl(LoadDisCant(xmlNodo.GetAttribute("ID_DIS"))) > 1 Then
                Item.SubItems.Add(nSalasMaximas.ToString())
            Else
                Item.SubItems.Add("1")
            End If
            Item.SubItems.Add(xmlNodo.GetAttribute("ID_DIS"))
            Item.SubItems.Add(xmlNodo.GetAttribute("SEXO_EST"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True)
            Item.SubItems(2).Text = CStr(xmlNodo.GetAttribute("TITULO"))
            Item.SubItems(3).Text = CStr(xmlNodo.GetAttribute("FUENTE"))
            Item.SubItems(4).Text = LoadSex(CStr(xmlNodo.GetAttribute("SEXO_EST")), True)
            If CDbl(LoadDisCant(xmlNodo.GetAttribute("ID_DIS"))) > 1 Then
                Item.SubItems(5).Text = nSalasMaximas.ToString()
            Else
                Item.SubItems(5).Text = "1"
            End If
            Item.SubItems(6).Text = xmlNodo.GetAttribute("ID_DIS")
            Item.SubItems(7).Text = xmlNodo.GetAttribute("SEXO_EST")
        End If
    End Sub
    ''' <summary>
    ''' Builds or refreshes a lvAsignaciones row with 17 columns. It uses the same new-or-overwrite
    ''' ByRef rule as AddItem. The Tag keeps the raw student ID, which btBorrar passes to
    ''' BorrarAsignacion. The boolean attributes show as "X" or blank, and the raw ID_ASP and ID_MAR
    ''' are kept in columns 13 and 14 next to their display texts.
    ''' </summary>
    Private Sub AddItemA(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As System.Windows.Forms.ListViewItem = Nothing)

        On Error Resume Next
        If Item Is Nothing Then
            Item = lvAsignaciones.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.Tag = xmlNodo.GetAttribute("ID_EST")
            Item.SubItems.Add(LoadStudent(CStr(xmlNodo.GetAttribute("ID_EST")), True))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("SALA")))
            Item.SubItems.Add(LoadAspect(CStr(xmlNodo.GetAttribute("ID_ASP")), True))
            Item.SubItems.Add(LoadMarc(CStr(xmlNodo.GetAttribute("ID_MAR")), True))
            Item.SubItems.Add(LoadStudent(CStr(xmlNodo.GetAttribute("ID_AYU")), True))
            Item.SubItems.Add(LoadState(CStr(xmlNodo.GetAttribute("ID_ESTADO")), True))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute(NODO_Hijo)), "X", ""))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("EJERCICIOS")), "X", ""))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("CONCLUSION")), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("TIEMPO"))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("MENSAJE")))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("COMENTARIO")))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("ID_ASP")))
            Item.SubItems.Add(CStr(xmlNodo.GetAttribute("ID_MAR")))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("ENTREGADA")), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("TEXTO_AD"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.Tag = xmlNodo.GetAttribute("ID_EST")
            Item.SubItems(1).Text = LoadStudent(CStr(xmlNodo.GetAttribute("ID_EST")), True)
            Item.SubItems(2).Text = CStr(xmlNodo.GetAttribute("SALA"))
            Item.SubItems(3).Text = LoadAspect(CStr(xmlNodo.GetAttribute("ID_ASP")), True)
            Item.SubItems(4).Text = LoadMarc(CStr(xmlNodo.GetAttribute("ID_MAR")), True)
            Item.SubItems(5).Text = LoadStudent(CStr(xmlNodo.GetAttribute("ID_AYU")), True)
            Item.SubItems(6).Text = LoadState(CStr(xmlNodo.GetAttribute("ID_ESTADO")), True)
            Item.SubItems(7).Text = IIf(CBool(xmlNodo.GetAttribute(NODO_Hijo)), "X", "")
            Item.SubItems(8).Text = IIf(CBool(xmlNodo.GetAttribute("EJERCICIOS")), "X", "")
            Item.SubItems(9).Text = IIf(CBool(xmlNodo.GetAttribute("CONCLUSION")), "X", "")
            Item.SubItems(10).Text = xmlNodo.GetAttribute("TIEMPO")
            Item.SubItems(11).Text = CStr(xmlNodo.GetAttribute("MENSAJE"))
            Item.SubItems(12).Text = CStr(xmlNodo.GetAttribute("COMENTARIO"))
            Item.SubItems(13).Text = CStr(xmlNodo.GetAttribute("ID_ASP"))
            Item.SubItems(14).Text = CStr(xmlNodo.GetAttribute("ID_MAR"))
            Item.SubItems(15).Text = IIf(CBool(xmlNodo.GetAttribute("ENTREGADA")), "X", "")
            Item.SubItems(16).Text = xmlNodo.GetAttribute("TEXTO_AD")
        End If
        ' Undelivered rows get ColorNoEntregada. Delivered rows get the list's colour.
        If Not CBool(xmlNodo.GetAttribute("ENTREGADA")) Then Item.BackColor = ColorNoEntregada Else Item.BackColor = lvAsignaciones.BackColor
        ' Repaints at once so the colour change shows.
        lvAsignaciones.Refresh()
    End Sub
    ''' <summary>
    ''' Opens the values panel when bVer is True, or clears and closes it when bVer is False. With
    ''' bVer True, an existing XML_TMP loads every field from that element. A Nothing XML_TMP starts
    ''' a new record with a fresh ID, the part's default message and nSala as the room.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True, Optional ByVal nSala As Integer = 1)
        On Error Resume Next
        ' This default for ckAsignacion holds for new records only. An existing record overwrites
        ' it from its NODO_Hijo attribute below.
        If CalifRequired(sIdDisPro) Then ckAsignacion.Checked = True Else ckAsignacion.Checked = False
        Dim ItemL As ListViewItem = lvLista.SelectedItems(0)
        lblParte.Text = ItemL.SubItems(1).Text
        ' The comments counter is placed at the top 126 only for part type "3" (raw ID_DIS in
        ' column 6). For other types it is moved to 500.
        If ItemL.SubItems(6).Text = "3" Then
            spinComments.Visible = True
            spinComments.Top = 126
        Else
            spinComments.Top = 500
        End If
        ' The part text is the title with the source in brackets on a second line. Either one is
        ' used alone when the other is empty.
        If ItemL.SubItems(2).Text <> "" AndAlso ItemL.SubItems(3).Text <> "" Then
            txtParte.Text = ItemL.SubItems(2).Text & ControlChars.Lf & "(" & ItemL.SubItems(3).Text & ")"
        ElseIf ItemL.SubItems(2).Text <> "" Then
            txtParte.Text = ItemL.SubItems(2).Text
        Else
            txtParte.Text = ItemL.SubItems(3).Text
        End If
        If bVer Then
            If Not XML_TMP Is Nothing Then
                txtId.Text = XML_TMP.GetAttribute("ID")
                txtEstudiante.Text = LoadStudent(XML_TMP.GetAttribute("ID_EST"), True)
                txtEstudiante.Tag = XML_TMP.GetAttribute("ID_EST")
                If Not bAutomatic Then
                    Call AddStudentTip()
                End If
                spSala.Value = CInt(XML_TMP.GetAttribute("SALA"))
                txtAspecto.Text = LoadAspect(XML_TMP.GetAttribute("ID_ASP"), False)
                txtAspecto.Tag = XML_TMP.GetAttribute("ID_ASP")
                txtMarco.Text = LoadMarc(XML_TMP.GetAttribute("ID_MAR"), True)
                txtMarco.Tag = XML_TMP.GetAttribute("ID_MAR")
                txtAyudante.Text = LoadStudent(XML_TMP.GetAttribute("ID_AYU"), True)
                txtAyudante.Tag = XML_TMP.GetAttribute("ID_AYU")
                txtEstado.Text = LoadState(XML_TMP.GetAttribute("ID_ESTADO"), True)
                txtEstado.Tag = XML_TMP.GetAttribute("ID_ESTADO")
                ' An empty or missing ID_ESTADO falls back to nNormalState, so the status field is
                ' never left blank.
                If txtEstado.Tag = Nothing Then
                    txtEstado.Text = LoadState(nNormalState, True)
                    txtEstado.Tag = nNormalState.ToString
                End If
                ckAsignacion.Checked = CBool(XML_TMP.GetAttribute(NODO_Hijo))
                ckEjercicios.Checked = CBool(XML_TMP.GetAttribute("EJERCICIOS"))
                ckConclusion.Checked = CBool(XML_TMP.GetAttribute("CONCLUSION"))
                txtTiempo.Text = XML_TMP.GetAttribute("TIEMPO")
                txtMensaje.Text = XML_TMP.GetAttribute("MENSAJE")
                txtComentario.FlatText = XML_TMP.GetAttribute("COMENTARIO")
                ckEntregada.Checked = CBool(XML_TMP.GetAttribute("ENTREGADA"))
                txtTextoAdicional.Text = XML_TMP.GetAttribute("TEXTO_AD")
                If Not XML_TMP.GetAttribute("COMENTARIOS") Is Nothing Then
                    spinComments.Value = CInt(XML_TMP.GetAttribute("COMENTARIOS"))
                End If

            Else
                ' The new ID is worked out among the assignment elements that share this ID_PRO
                ' and date. The default message comes from column 6 of ItemP, the raw part type
                ' ID.
                txtId.Text = NewIDMultiple(XML_Datos, "ID", "ID_PRO", sIdPro, "FECHA", dtFecha.Value.ToShortDateString)
                txtMensaje.Text = LoadDisMSG(ItemP.SubItems(6).Text)
                txtEstado.Text = LoadState(nNormalState, True)
                txtEstado.Tag = nNormalState.ToString
                spSala.Value = nSala
            End If

            ' While the panel is open, the list, the date and the save, cancel and close buttons
            ' are locked, so the date cannot change under an open record.
            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
            btGuardar.Enabled = False
            btTable.Enabled = False
            btCancelar.Enabled = False
            btCerrar.Enabled = False
            dtFecha.Enabled = False
            If XML_TMP Is Nothing Then spinComments.Value = 0
            ' Adding, or a form opened as eAsignar, stays on the values panel and clears the
            ' one-shot bAdd flag. Any other case goes straight on to the grading view.
            If pTipo = eType.eAsignar OrElse bAdd Then
                bAdd = False
            Else
                btVerCalificar_Click(Nothing, Nothing)
            End If
        Else
            txtId.Text = Nothing
            txtEstudiante.Text = Nothing
            txtEstudiante.Tag = Nothing
            ' Clearing resets the room to its minimum and the status to nNormalState, and unlocks
            ' everything that the open branch locked.
            spSala.Value = spSala.Minimum
            txtAspecto.Text = Nothing
            txtAspecto.Tag = Nothing
            txtMarco.Text = Nothing
            txtMarco.Tag = Nothing
            txtAyudante.Text = Nothing
            txtAyudante.Tag = Nothing
            txtEstado.Text = LoadState(nNormalState, True)
            txtEstado.Tag = nNormalState.ToString
            ckEjercicios.Checked = False
            ckConclusion.Checked = False
            ckEntregada.Checked = False
            If bCalificacionPrevia Then
                ckEjercicios.Checked = True
                ckConclusion.Checked = True
            End If
            txtTiempo.Text = Nothing
            txtComentario.FlatText = Nothing
            txtTextoAdicional.Text = Nothing
            spinComments.Value = 0
            paNormal.Enabled = True
            gbNormal.Enabled = True
            btGuardar.Enabled = True
            btTable.Enabled = True
            btCancelar.Enabled = True
            btCerrar.Enabled = True
            paValues.Visible = False
            dtFecha.Enabled = True
        End If

    End Sub

    Private Sub btModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvAsignaciones.SelectedItems.Count > 0 Then
            ItemA = lvAsignaciones.SelectedItems(0)
            If Not ItemA Is Nothing Then
                ' The record is looked up by assignment ID, part and date together. If nothing
                ' matches, XML_TMP is Nothing and Alter takes the new-record path with a freshly
                ' generated ID.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID='" & ItemA.Text & "' and @ID_PRO='" & sIdPro & "' and @FECHA='" & dtFecha.Value.ToShortDateString & "']")
                Alter()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Routes every editable control of the values panel to Texts_Changed. Each call adds the
    ''' handlers again, but since the handler only sets a flag, a repeat has no further effect.
    ''' </summary>
    Private Sub AssignSub()
        AddHandler txtId.TextChanged, AddressOf Texts_Changed
        AddHandler txtEstudiante.TextChanged, AddressOf Texts_Changed
        AddHandler spSala.ValueChanged, AddressOf Texts_Changed
        AddHandler txtAspecto.TextChanged, AddressOf Texts_Changed
        AddHandler txtMarco.TextChanged, AddressOf Texts_Changed
        AddHandler txtAyudante.TextChanged, AddressOf Texts_Changed
        AddHandler txtEstado.TextChanged, AddressOf Texts_Changed
        AddHandler ckAsignacion.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckEjercicios.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckConclusion.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckEntregada.CheckedChanged, AddressOf Texts_Changed
        AddHandler txtTiempo.TextChanged, AddressOf Texts_Changed
        AddHandler txtMensaje.TextChanged, AddressOf Texts_Changed
        AddHandler txtComentario.TextChanged, AddressOf Texts_Changed
        AddHandler txtTextoAdicional.TextChanged, AddressOf Texts_Changed
    End Sub
    ''' <summary>
    ''' Marks the open record unsaved on any edit, but not while bInit shows the form is still being
    ''' set up.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Me.Cursor = Cursors.WaitCursor
        If lvAsignaciones.SelectedItems.Count > 0 Then
            ' This local ItemA hides the form-level ItemA, so deleting leaves the field set by
            ' btModificar untouched.
            Dim ItemA As ListViewItem = lvAsignaciones.SelectedItems(0)
            If Not ItemA Is Nothing Then
                Dim Result As DialogResult = MessageBox.Show("¿Desea eliminar el registro actual?" & ControlChars.Lf & "Al hacerlo se borrará el registro de los históricos del estudiante.", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Result = DialogResult.Yes Then
                    ' The student ID comes from the row Tag set in AddItemA. The row is removed
                    ' from the list only after BorrarAsignacion, and both saved flags are cleared
                    ' so the deletion counts as unsaved.
                    BorrarAsignacion(dtFecha.Value.ToShortDateString, CStr(ItemA.Tag))
                    lvAsignaciones.Items.Remove(ItemA)
                    lvAsignaciones.Refresh()
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btAsignar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAsignar.Click
        Dim nNewSala As Integer = 0
        ' Nothing happens unless there is a current part (ItemP) and sIdPro holds more than
        ' blanks.
        If Not ItemP Is Nothing AndAlso sIdPro.Trim <> Nothing Then
            ' Column 5 of ItemP is the allowed count when the row was built by AddItem. For
            ' example, with "1" allowed and one assignment already listed, 1 <= 1, so the user
            ' must confirm adding a second one, and answering No stops here.
            If CInt(ItemP.SubItems(5).Text) <= lvAsignaciones.Items.Count Then
                If MessageBox.Show("Esta parte sólo puede asignarse " & ItemP.SubItems(5).Text & " veces y, actualmente tiene " & lvAsignaciones.Items.Count.ToString & " asignaciones." & ControlChars.Lf & "¿Está seguro de querer agregar otra más?" _
                                   , Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' bAdd makes Alter stay on the values panel instead of opening the grading view.
            ' XML_TMP is set to Nothing so Alter builds a new record in the room returned by
            ' NextRoom.
            bAdd = True
            bNuevo = True
            XML_TMP = Nothing
            Alter(True, NextRoom)
        End If

    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts the parts list by the clicked column with the TipoCompare.Cadena comparison.
        LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub

End Class
