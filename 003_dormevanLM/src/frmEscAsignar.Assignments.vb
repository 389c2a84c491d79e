' Loads the program parts and their assignments for the date in dtFecha from XML nodes into two
' list views, and drives an edit panel for a single assignment. Load prepares the room spinners
' and change handlers, sets the date, clears bInit and then calls LoadData, which re-reads the XML
' sections into form fields and fills lvLista. Clicking assign or modify sets XML_TMP (Nothing for
' a new entry) and calls Alter, which fills or clears the edit panel and locks the rest of the
' form while it is open. Edits clear bSaved once bInit is false, and deleting a row clears both
' bSaved and bAllSaved, which the Disposed handler passes to FormDisposing.
#Region "Imports"
Imports dormevan.xmlfunction
Imports dormevan.Constantes
Imports System.Xml
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports dormevan.Library
Imports melteLix
#End Region

Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region "Eventos del Formulario 2"
    ''' <summary>
    ''' The form and its bAllSaved flag go to FormDisposing, so a deletion made in btBorrar_Click is
    ''' still reflected here when the form is disposed.
    ''' </summary>
    Private Sub frmEscAsignar_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bAllSaved, True)
    End Sub
    Private Sub frmEscAsignar2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)

        'If its touched here, inmediately close the tables and buttons
        If modFunction.bTouchScreen And Me.pTipo = eType.eCalificar Then
            ' The click handler is called directly, so it receives Nothing for both sender and
            ' event args.
            btHide_Click(Nothing, Nothing)
        End If
    End Sub

#End Region
#Region "Métodos Principales"
    Private Sub Load()
        LoadSalas(Me.spSala)
        LoadSalas(Me.spSalas)
        LoadSalas(Me.spSalasB)

        ' Change handlers are attached here while bInit is still set, so Texts_Changed ignores the
        ' initial values written below, including the two pre-ticked boxes.
        AssignSub()
        LoadIcons()
        AsigMoveEvents()

        ' LoadData later matches every node against this date's short-date string, so the starting
        ' date decides which parts appear when the form opens.
        Me.dtFecha.Value = NearWeekDay(Now, dSchoolDay)

        modFunction.ReleaseMemmory()

        ' Alter applies the same pre-ticking when it clears the panel, so a new entry starts the
        ' same way as the form does.
        If bCalificacionPrevia Then
            ckEjercicios.Checked = True
            ckConclusion.Checked = True
        End If

        ' From here on any edit to a watched field marks the form as unsaved.
        bInit = False 'Dejamos de estar iniciando

        CenterPanels()
        ' This runs last, so the lists reflect the date set above and the centered panels.
        LoadData()
    End Sub
#End Region
#Region "Eventos de los Elementos del Formulario"

    Private Sub AsigMoveEvents()
        'Asignamos a los controles de la ficha actual los eventos
        'para que tengan un movimiento lateral las fichas
        MoveControl.AsignarEventos(paCalificar, False)
        ' Both panels are passed to MoveControl.AsignarEventos with False, which keeps the two in
        ' the same mode.
        MoveControl.AsignarEventos(paValues, False)
    End Sub
    Private Sub LoadData()
        ' With On Error Resume Next, any statement that throws is skipped and the method
        ' continues, so a failed lookup leaves the labels and lists partly filled rather than
        ' stopping the load.
        On Error Resume Next
        Dim XML_Datos_AUX As XmlElement

        lvLista.Items.Clear()
        lvAsignaciones.Items.Clear()
        ' All three collections are emptied first, so calling this again after a date change
        ' rebuilds the lists instead of adding to them.
        slPartes.Clear()

        ' These form-level nodes are fetched again on every load; btModificar_Click searches
        ' XML_Datos and btBorrar_Click removes rows from it, so both work on whatever this call
        ' selected.
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Pro = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Pro)
        XML_Datos_Det = XML_DATA.DocumentElement.SelectSingleNode(NODO_Det)

        XML_Datos_AUX = XML_Datos_Pro.SelectSingleNode("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']")
        XML_Datos_AUX = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        ' Matching uses the text of ToShortDateString, so a FECHA attribute only matches if it was
        ' written in exactly the same short-date format the current culture produces.
        XML_Datos_AUX = XML_Datos_AUX.SelectSingleNode("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']") 'Cargamos, por lo menos el cántico del mes

        txtDetalle.Text = Nothing
        lblEspecial.Text = ""
        If XML_Datos_AUX IsNot Nothing Then
            lblCantico.Text = "Cántico: " & XML_Datos_AUX.GetAttribute("NUMERO")
            txtDetalle.Text = XML_Datos_AUX.GetAttribute(NODO_Hijo_Det)

            ' XmlElement.GetAttribute returns an empty string for a missing attribute, so a song
            ' node without the detail attribute hides the detail box.
            If txtDetalle.Text.Length > 0 Then
                txtDetalle.Visible = True
            Else
                txtDetalle.Visible = False
            End If

            ' Only the first true flag, in the order REPASO, VISITA, ASAMBLEA, is shown. For
            ' ASAMBLEA a missing attribute gives "", which equals Nothing in a VB string
            ' comparison, so the cast is skipped.
            If CType(XML_Datos_AUX.GetAttribute("REPASO"), Boolean) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Repaso"
            ElseIf CType(XML_Datos_AUX.GetAttribute("VISITA"), Boolean) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Visita"
            ElseIf XML_Datos_AUX.GetAttribute("ASAMBLEA") <> Nothing AndAlso CType(XML_Datos_AUX.GetAttribute("ASAMBLEA"), Boolean) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Asamblea"
            End If
        Else 'El cántico de este mes aún no se ha cargado
            lblCantico.Text = Nothing
            txtDetalle.Visible = False
            lblEspecial.Visible = False
        End If

        lvLista.BeginUpdate()
        ' One list row is added per part node whose FECHA matches. Passing Nothing as the item
        ' makes AddItem take its add branch.
        For Each XML_Datos_AUX In XML_Datos_Pro.SelectNodes("*[@FECHA='" & dtFecha.Value.ToShortDateString & "']")
            AddItem(XML_Datos_AUX, Nothing)
        Next
        ' Columns are sized while updates are still suspended, so the list redraws once, with its
        ' final widths.
        LViewColumnAutoSize(lvLista, Nothing)
        lvLista.EndUpdate()

        modFunction.ReleaseMemmory()

        CargaParteTouch()
    End Sub
    ''' <summary>
    ''' Adds a part row when Item is Nothing, or rewrites an existing row in place. Because Item is
    ''' ByRef, the new row is handed back to the caller. Columns 1 to 3 feed Alter's header, column
    ''' 5 is the limit btAsignar_Click checks, and columns 6 and 7 keep the raw ID_DIS and SEXO_EST
    ''' values next to their display text.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next

        If Item Is Nothing Then 'Si está añadiendo
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("TITULO")) 'Titulo
            Item.SubItems.Add(xmlNodo.GetAttribute("FUENTE")) 'Fuente
            Item.SubItems.Add(LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True)) 'Solo Varones

            ' For example, if LoadDisCant returns 2 for this part, the row allows nSalasMaximas
            ' assignments. A result of 0 or 1 allows one.
            If LoadDisCant(xmlNodo.GetAttribute("ID_DIS")) > 1 Then
                Item.SubItems.Add(nSalasMaximas.ToString) 'Salas
            Else
                Item.SubItems.Add("1") 'Cantidad de salas
            End If

            Item.SubItems.Add(xmlNodo.GetAttribute("ID_DIS"))
            Item.SubItems.Add(xmlNodo.GetAttribute("SEXO_EST"))
        Else
            ' The update branch indexes subitems 1 to 7 directly, so it expects a row that the add
            ' branch above built.
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True)
            Item.SubItems(2).Text = xmlNodo.GetAttribute("TITULO") 'Titulo
            Item.SubItems(3).Text = xmlNodo.GetAttribute("FUENTE") 'Fuente
            Item.SubItems(4).Text = LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True) 'Solo Varones

            If LoadDisCant(xmlNodo.GetAttribute("ID_DIS")) > 1 Then
                Item.SubItems(5).Text = nSalasMaximas.ToString 'Salas
            Else
                Item.SubItems(5).Text = "1" 'Cantidad de salas
            End If

            Item.SubItems(6).Text = xmlNodo.GetAttribute("ID_DIS")
            Item.SubItems(7).Text = xmlNodo.GetAttribute("SEXO_EST")
        End If
    End Sub
    ''' <summary>
    ''' Same add-or-update pattern for assignments. Tag keeps the assignment node for deletion, and
    ''' columns 13 and 14 keep the raw aspect and setting IDs next to their display text.
    ''' </summary>
    Private Sub AddItemA(ByVal xmlNodo As XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        'Agrega a la lista de asignaciones
        On Error Resume Next

        If Item Is Nothing Then 'Si está añadiendo
            Item = lvAsignaciones.Items.Add(xmlNodo.GetAttribute("ID"))

            Item.Tag = xmlNodo
            Item.SubItems.Add(LoadStudent(xmlNodo.GetAttribute("ID_EST"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("SALA"))
            Item.SubItems.Add(LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True))
            Item.SubItems.Add(LoadMarc(xmlNodo.GetAttribute("ID_MAR"), True)) 'Marco
            Item.SubItems.Add(LoadStudent(xmlNodo.GetAttribute("ID_AYU"), True))
            Item.SubItems.Add(LoadState(xmlNodo.GetAttribute("ID_ESTADO"), True))
            ' Boolean attributes are shown as "X" when true and an empty cell when false. The same
            ' pattern is used for exercises, conclusion and delivered.
            Item.SubItems.Add(IIf(CType(xmlNodo.GetAttribute(NODO_Hijo), Boolean), "X", ""))
            Item.SubItems.Add(IIf(CType(xmlNodo.GetAttribute("EJERCICIOS"), Boolean), "X", ""))
            Item.SubItems.Add(IIf(CType(xmlNodo.GetAttribute("CONCLUSION"), Boolean), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("TIEMPO"))
            Item.SubItems.Add(xmlNodo.GetAttribute("MENSAJE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("COMENTARIO"))
            Item.SubItems.Add(xmlNodo.GetAttribute("ID_ASP"))
            Item.SubItems.Add(xmlNodo.GetAttribute("ID_MAR"))
            Item.SubItems.Add(IIf(CType(xmlNodo.GetAttribute("ENTREGADA"), Boolean), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("TEXTO_AD"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")

            Item.Tag = xmlNodo
            Item.SubItems(1).Text = LoadStudent(xmlNodo.GetAttribute("ID_EST"), True)
            Item.SubItems(2).Text = xmlNodo.GetAttribute("SALA")
            Item.SubItems(3).Text = LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True)
            Item.SubItems(4).Text = LoadMarc(xmlNodo.GetAttribute("ID_MAR"), True)
            Item.SubItems(5).Text = LoadStudent(xmlNodo.GetAttribute("ID_AYU"), True)
            Item.SubItems(6).Text = LoadState(xmlNodo.GetAttribute("ID_ESTADO"), True)

            Item.SubItems(7).Text = IIf(CType(xmlNodo.GetAttribute(NODO_Hijo), Boolean), "X", "")
            Item.SubItems(8).Text = IIf(CType(xmlNodo.GetAttribute("EJERCICIOS"), Boolean), "X", "")
            Item.SubItems(9).Text = IIf(CType(xmlNodo.GetAttribute("CONCLUSION"), Boolean), "X", "")

            Item.SubItems(10).Text = xmlNodo.GetAttribute("TIEMPO")
            Item.SubItems(11).Text = xmlNodo.GetAttribute("MENSAJE")
            Item.SubItems(12).Text = xmlNodo.GetAttribute("COMENTARIO")

            Item.SubItems(13).Text = xmlNodo.GetAttribute("ID_ASP")
            Item.SubItems(14).Text = xmlNodo.GetAttribute("ID_MAR")
            Item.SubItems(15).Text = IIf(CType(xmlNodo.GetAttribute("ENTREGADA"), Boolean), "X", "")
            Item.SubItems(16).Text = xmlNodo.GetAttribute("TEXTO_AD")
        End If
        ' Rows not marked ENTREGADA get ColorNoEntregada. The else branch restores the list's own
        ' colour, so updating a row after it is delivered removes the highlight.
        If Not CType(xmlNodo.GetAttribute("ENTREGADA"), Boolean) Then
            Item.BackColor = ColorNoEntregada
        Else
            Item.BackColor = lvAsignaciones.BackColor
        End If

        lvAsignaciones.Refresh()
    End Sub
    ''' <summary>
    ''' With bVer True the panel opens, filled from XML_TMP, or with a new ID and the room nSala
    ''' when XML_TMP is Nothing. With bVer False every field is reset and the rest of the form is
    ''' unlocked.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True, Optional ByVal nSala As Integer = 1)
        On Error Resume Next

        ' This default for the assignment box comes from the part type. When an existing record is
        ' loaded below, its own attribute replaces it.
        If CalifRequired(sIdDisPro) Then
            ckAsignacion.Checked = True
        Else
            ckAsignacion.Checked = False
        End If

        ' Needs a selected row in lvLista. Its raw ID_DIS in column 6 picks the layout below.
        Dim Item As ListViewItem = lvLista.SelectedItems.Item(0) 'La parte que está seleccionada

        lblParte.Text = Item.SubItems(1).Text

        ' A part type of "3" uses the comment counter in place of the three check boxes and the
        ' btAOs button.
        If Item.SubItems(6).Text = "3" Then 'Si es comentario
            spinComments.Visible = True
            ckAsignacion.Visible = False
            ckEjercicios.Visible = False
            ckConclusion.Visible = False
            btAOs.Visible = False
        Else
            spinComments.Visible = False
            ckAsignacion.Visible = True
            ckEjercicios.Visible = True
            ckConclusion.Visible = True
            btAOs.Visible = True
        End If

        'Cargamos la información de la parte y su ayudante
        If Item.SubItems(2).Text <> "" AndAlso Item.SubItems(3).Text <> "" Then 'Agregamos el texto
            ' For example, title "A" with source "B" becomes "A", a line feed, then "(B)". With
            ' only one of the two, that text is used alone.
            txtParte.Text = Item.SubItems(2).Text & vbLf & "(" & Item.SubItems(3).Text & ")"
        ElseIf Item.SubItems(2).Text <> "" Then
            txtParte.Text = Item.SubItems(2).Text
        Else
            txtParte.Text = Item.SubItems(3).Text
        End If

        ' The counter is reset before loading, so a record without a value does not keep the
        ' previous one.
        spinComments.Value = 0

        If bVer Then
            If XML_TMP IsNot Nothing Then
                txtId.Text = XML_TMP.GetAttribute("ID")

                txtEstudiante.Text = LoadStudent(XML_TMP.GetAttribute("ID_EST"), True)
                txtEstudiante.Tag = XML_TMP.GetAttribute("ID_EST")

                ' The student tip is added only when bAutomatic is off.
                If Not bAutomatic Then AddStudentTip(True)

                spSala.Value = XML_TMP.GetAttribute("SALA")

                Me.txtAspecto.Text = LoadAspect(XML_TMP.GetAttribute("ID_ASP"), False)
                Me.txtAspecto.Tag = XML_TMP.GetAttribute("ID_ASP")

                txtMarco.Text = LoadMarc(XML_TMP.GetAttribute("ID_MAR"), True)
                txtMarco.Tag = XML_TMP.GetAttribute("ID_MAR")

                txtAyudante.Text = LoadStudent(XML_TMP.GetAttribute("ID_AYU"), True)
                txtAyudante.Tag = XML_TMP.GetAttribute("ID_AYU")

                txtEstado.Text = LoadState(XML_TMP.GetAttribute("ID_ESTADO"), True)
                txtEstado.Tag = XML_TMP.GetAttribute("ID_ESTADO")

                ' A record without ID_ESTADO leaves an empty tag, which equals Nothing here, so
                ' the state falls back to nNormalState.
                If txtEstado.Tag = Nothing Then
                    txtEstado.Text = LoadState(nNormalState, True)
                    txtEstado.Tag = nNormalState.ToString
                End If

                ' The stored attribute strings are converted implicitly to Boolean for each check
                ' box.
                ckAsignacion.Checked = XML_TMP.GetAttribute(NODO_Hijo)
                ckEjercicios.Checked = XML_TMP.GetAttribute("EJERCICIOS")
                ckConclusion.Checked = XML_TMP.GetAttribute("CONCLUSION")
                txtTiempo.Text = XML_TMP.GetAttribute("TIEMPO")
                txtMensaje.Text = XML_TMP.GetAttribute("MENSAJE")
                txtComentario.FlatText = XML_TMP.GetAttribute("COMENTARIO")
                ckEntregada.Checked = XML_TMP.GetAttribute("ENTREGADA")
                txtTextoAdicional.Text = XML_TMP.GetAttribute("TEXTO_AD")
                If XML_TMP.GetAttribute("COMENTARIOS") IsNot Nothing Then
                    spinComments.Value = XML_TMP.GetAttribute("COMENTARIOS")
                End If
            Else
                ' A new entry gets its ID from NewIDMultiple, using XML_Datos with the part ID
                ' sIdPro and the current date as the scope.
                txtId.Text = NewIDMultiple(XML_Datos, "ID", "ID_PRO", sIdPro, "FECHA", dtFecha.Value.ToShortDateString)

                ' The default message is looked up from the raw ID_DIS in column 6 of the part row
                ' held in ItemP.
                txtMensaje.Text = LoadDisMSG((ItemP.SubItems(6).Text))

                txtEstado.Text = LoadState(nNormalState, True)
                txtEstado.Tag = nNormalState.ToString

                spSala.Value = nSala
            End If

            ' While the panel is open, the lists, save, table, cancel and close are disabled, so
            ' an edit must be finished through the panel first.
            paValues.Visible = True

            'Modificar
            paNormal.Enabled = False
            gbNormal.Enabled = False
            btGuardar.Enabled = False
            btTable.Enabled = False
            btCancelar.Enabled = False
            btCerrar.Enabled = False

            ' The date is locked because the new ID and the record lookups depend on it.
            dtFecha.Enabled = False
            ' A bAdd raised by btAsignar_Click is used up here. When modifying in grading mode,
            ' the grading view opens at once.
            If pTipo = eType.eAsignar OrElse bAdd Then
                bAdd = False
            Else
                btVerCalificar_Click(Nothing, Nothing)
            End If
        Else
            ' Closing clears every field and tag, and restores the default state and pre-ticked
            ' boxes, so the next Alter call starts from a blank panel.
            txtId.Text = Nothing

            txtEstudiante.Text = Nothing
            txtEstudiante.Tag = Nothing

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

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click

        If lvAsignaciones.SelectedItems.Count > 0 Then
            ItemA = lvAsignaciones.SelectedItems.Item(0) 'Asignación a modificar

            If ItemA IsNot Nothing Then
                ' The record is found by ID, part and date together. If none matches, XML_TMP is
                ' Nothing and Alter opens the panel as a new entry.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID='" & ItemA.Text & "' and @ID_PRO='" & sIdPro & "' and @FECHA='" & dtFecha.Value.ToShortDateString & "']")
                Alter()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every editable field of the panel is wired to one shared handler that only tracks whether
    ''' something changed.
    ''' </summary>
    Private Sub AssignSub()
        'Asignamos los eventos de cambio de los controles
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
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Me.Cursor = Cursors.WaitCursor
        If lvAsignaciones.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = lvAsignaciones.SelectedItems.Item(0) 'Asignación a borrar

            If Item IsNot Nothing Then
                ' Nothing is removed unless the user answers Yes.
                Select Case MessageBox.Show("¿Desea eliminar el registro actual?" & vbLf & "Al hacerlo se borrará el registro de los históricos del estudiante.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ' Only the row's own record, kept in its Tag, is deleted. Both flags are
                        ' cleared so that closing the form sees unsaved changes.
                        XML_Datos.RemoveChild(Item.Tag)
                        lvAsignaciones.Items.Remove(Item)
                        lvAsignaciones.Refresh()

                        bSaved = False : bAllSaved = False
                End Select
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAsignar.Click
        Dim Contador As Integer = 0
        ' Needs a selected part and a non-blank part ID. Otherwise the click does nothing.
        If ItemP IsNot Nothing AndAlso sIdPro.Trim <> vbNullString Then
            ' For example, if column 5 holds "1" and one assignment already exists, 1 <= 1
            ' triggers the question, and answering No leaves without changes.
            If CInt(ItemP.SubItems(5).Text) <= lvAsignaciones.Items.Count Then
                If MessageBox.Show("Esta parte sólo puede asignarse " & ItemP.SubItems(5).Text & " veces y, actualmente tiene " & lvAsignaciones.Items.Count.ToString & " asignaciones." & vbLf & "¿Está seguro de querer agregar otra más?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Clearing XML_TMP sends Alter into its new-entry branch, and bVer defaults to True so
            ' the panel opens in the room NextRoom gives.
            bNuevo = True
            bAdd = True
            XML_TMP = Nothing
            Alter(, NextRoom)
        End If
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts by the clicked column using the TipoCompare.Cadena comparison with SortOrder.None.
        LViewOrder(Me.lvLista, e.Column, Library.ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub

#End Region

End Class
