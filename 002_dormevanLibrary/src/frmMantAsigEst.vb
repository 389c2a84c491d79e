''' <summary>
''' Maintains one student's assignment history, kept as child elements of the HISTASIG section of
''' the shared XML_DATA document, and can add a matching entry to the ASIGNACIONES section of
''' XML_SCHOOL. At construction a student is picked and their history rows are listed in lvLista.
''' Adding or editing goes through the paValues panel: Alter opens or clears the editor, and
''' btSiModificar copies the controls into XML_TMP and refreshes the list row. Changes stay in
''' memory until Guardar reloads each file from disk, swaps in the edited section and saves it;
''' Cancelar reloads both sections. bSaved and bAllSaved track unsaved work, bNuevo marks an add,
''' and Item holds the list row being edited.
''' </summary>
Public Class frmMantAsigEst
    Public bResult As Boolean = False  ' Al cerrar contiene si se desea regresar a selección de estudiante
    Dim XML_Datos As Xml.XmlElement 'Objeto XML con los datos del estudiante actual
    ''' <summary>
    ''' ASIGNACIONES section of XML_SCHOOL; GuardarAO appends to it and Guardar writes it back to
    ''' SCHOOL.xml.
    ''' </summary>
    Dim XML_Asignaciones As Xml.XmlElement
    Dim XML_TMP As Xml.XmlElement 'Objeto XML temporal que contendra los cambios que se pueden hacer al estudiante
    ''' <summary>
    ''' bSaved turns False on any editor change once bInit is off; bAllSaved turns False only when a
    ''' record is accepted or deleted, and only bAllSaved drives the close and cancel prompts.
    ''' </summary>
    Dim bSaved As Boolean = True
    Dim bAllSaved As Boolean = True
    ''' <summary>
    ''' Stays True until LoadData has set up the controls, so Texts_Changed ignores changes made
    ''' during setup.
    ''' </summary>
    Dim bInit As Boolean = True
    ''' <summary>
    ''' Set by btAgregar so that btSiModificar appends the new element to XML_Datos; an edited
    ''' element is already a child there.
    ''' </summary>
    Dim bNuevo As Boolean = False
    ''' <summary>
    ''' List row being edited; it is Nothing during an add, so AddItem creates a new row instead of
    ''' overwriting one.
    ''' </summary>
    Dim Item As ListViewItem
    ''' <summary>
    ''' Set by GuardarAO; Guardar rewrites SCHOOL.xml only while it is True.
    ''' </summary>
    Dim bAO As Boolean = False
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LoadData()
        TouchAjust(Me)
        ' Calls the link handler directly so the student picker opens as soon as the form is
        ' built; if it is cancelled, txtEstudiante.Tag stays Nothing and btModificar does nothing.
        lnkEstudiante_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LoadData()
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        XML_Asignaciones = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")

        dtpFecha.Value = NearWeekDay(Now, dSchoolDay)
        nudSala.Maximum = nSalasMaximas
        LoadIcons()
        AddSoundEvent(Me)
        AssignSub()
        ' Cleared only after AssignSub has attached the change handlers and the controls hold
        ' their start values.
        bInit = False
        nudSala.Maximum = nSalasMaximas
        MoveControl.AsignarEventos(paValues, False)
    End Sub

    Private Sub frmMantAsigEst_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        modFunction.FormDisposing(Me, bAllSaved, True)
    End Sub

    ''' <summary>
    ''' Every editor control reports to Texts_Changed, so any edit marks the current record as
    ''' unsaved.
    ''' </summary>
    Private Sub AssignSub()
        AddHandler dtpFecha.ValueChanged, AddressOf Texts_Changed
        AddHandler txtAsignacion.TextChanged, AddressOf Texts_Changed
        AddHandler txtEstado.TextChanged, AddressOf Texts_Changed
        AddHandler txtDetalle.TextChanged, AddressOf Texts_Changed
        AddHandler ckAyudante.CheckedChanged, AddressOf Texts_Changed
        AddHandler nudSala.ValueChanged, AddressOf Texts_Changed
    End Sub
    Private Sub Texts_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not bInit Then bSaved = False
    End Sub

    ''' <summary>
    ''' Double-clicking a row edits it, the same as pressing btModificar.
    ''' </summary>
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub

    Private Sub LoadIcons()
        btAgregar.Image = modFunction.LoadImg(eImage.iAdd)
        btBorrar.Image = modFunction.LoadImg(eImage.iDel)
        btGuardar.Image = modFunction.LoadImg(eImage.iSave)
        btModificar.Image = modFunction.LoadImg(eImage.iModify)
        btNoModificar.Image = modFunction.LoadImg(eImage.iCancel)
        btSiModificar.Image = modFunction.LoadImg(eImage.iModify)
        btCancelar.Image = modFunction.LoadImg(eImage.iCancel)
        btPrintList.Image = modFunction.LoadImg(eImage.iPreview)
        btCerrar.Image = modFunction.LoadImg(eImage.iClose)
    End Sub

    ''' <summary>
    ''' Loads a known student by ID without opening the picker.
    ''' </summary>
    Public Sub LoadStudentInfo(ByVal Id As String)
        CargaEstudiante(Id)
    End Sub
    Private Sub lnkEstudiante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstudiante.LinkClicked
        'seleccionamos al estudiante
        Dim sStudent As String = SelectStudent(True)
        ' A Nothing or empty result from the picker, such as a cancel, keeps the current student.
        If sStudent = Nothing Then
        Else
            CargaEstudiante(LoadID(sStudent))
        End If
    End Sub
    Public Sub CargaEstudiante(ByVal Id_Estudiante As String)
        Me.Cursor = Cursors.WaitCursor
        'cargamos el estudiante
        txtEstudiante.Text = LoadStudent(Id_Estudiante, True)
        ' The Tag holds the student ID that every later XPath query uses to find this student's
        ' records.
        txtEstudiante.Tag = Id_Estudiante

        LoadAsignaciones()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LoadAsignaciones()
        lvLista.Items.Clear()
        'agregamos las asignaciones
        Dim xmlNodo As Xml.XmlElement
        For Each xmlNodo In XML_DATA.DocumentElement.SelectNodes("HISTASIG/*[@ID_EST=" + txtEstudiante.Tag + "]")
            AddItem(xmlNodo)
        Next
    End Sub

    ''' <summary>
    ''' Without a row it adds one with seven columns (date, aspect, type, helper, room, state,
    ''' comment). With a row it overwrites the same columns in the same order. The row Tag keeps
    ''' ID_DIS, which together with the date text and student ID locates the node again.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("FECHA"))
            Item.Tag = xmlNodo.GetAttribute("ID_DIS")
            ' An empty ID_ASP shows "No indicado" instead of looking up an aspect.
            If xmlNodo.GetAttribute("ID_ASP") <> "" Then
                Item.SubItems.Add(LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True))
            Else
                Item.SubItems.Add("No indicado")
            End If
            Item.SubItems.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True))
            ' AYUDANTE is stored as TRUE or FALSE and shown as X or blank.
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("AYUDANTE")), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("SALA"))
            Item.SubItems.Add(LoadState(xmlNodo.GetAttribute("ID_ESTADO"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("COMENTARIO"))
        Else
            Item.Text = xmlNodo.GetAttribute("FECHA")
            Item.Tag = xmlNodo.GetAttribute("ID_DIS")
            If xmlNodo.GetAttribute("ID_ASP") <> "" Then
                Item.SubItems.Item(1).Text = LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True)
            Else
                Item.SubItems.Item(1).Text = "No indicado"
            End If
            Item.SubItems.Item(2).Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True)
            Item.SubItems.Item(3).Text = IIf(CBool(xmlNodo.GetAttribute("AYUDANTE")), "X", "")
            Item.SubItems.Item(4).Text = xmlNodo.GetAttribute("SALA")
            Item.SubItems.Item(5).Text = LoadState(xmlNodo.GetAttribute("ID_ESTADO"), True)
            Item.SubItems.Item(6).Text = xmlNodo.GetAttribute("COMENTARIO")
        End If
    End Sub
 
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        ' Editing needs a loaded student and a selected row.
        If txtEstudiante.Tag = Nothing Then Exit Sub
        If lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems.Item(0)
            If Item IsNot Nothing Then
                ' Finds the record by the row's date text, the student ID and the type ID kept in
                ' the row Tag; if several records match, the first is used.
                XML_TMP = XML_Datos.SelectSingleNode("*[@FECHA='" & Item.Text & "' and @ID_EST=" + txtEstudiante.Tag + " and @ID_DIS='" + Item.Tag + "']")
                Alter()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With bVer True it opens the editor, filling it from XML_TMP when editing; on an add XML_TMP
    ''' is Nothing and the fields keep what the last clear left. While the editor shows, the list
    ''' panels are disabled. With bVer False it clears the fields and returns to the list.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then  'mostrar objetos 
            If XML_TMP IsNot Nothing Then 'Está modificando
                ' The attribute strings are converted to Date, Boolean and Integer by the implicit
                ' conversion of the assigned properties.
                dtpFecha.Value = XML_TMP.GetAttribute("FECHA")
                txtEstado.Text = LoadState(XML_TMP.GetAttribute("ID_ESTADO"), True)
                txtEstado.Tag = XML_TMP.GetAttribute("ID_ESTADO")
                txtAsignacion.Text = LoadDiscType(XML_TMP.GetAttribute("ID_DIS"), True)
                txtAsignacion.Tag = XML_TMP.GetAttribute("ID_DIS")
                ckAyudante.Checked = XML_TMP.GetAttribute("AYUDANTE")
                nudSala.Value = CInt(XML_TMP.GetAttribute("SALA"))
                txtDetalle.Text = XML_TMP.GetAttribute("COMENTARIO")
                ' GetAttribute returns an empty string, not Nothing, for a missing attribute, so
                ' this block runs for every edited record.
                If XML_TMP.GetAttribute("ID_ASP") IsNot Nothing Then
                    txtAspecto.Text = LoadAspect(XML_TMP.GetAttribute("ID_ASP"), False)
                    txtAspecto.Tag = XML_TMP.GetAttribute("ID_ASP")
                End If
            End If
            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else 'esconder objetos
            txtAsignacion.Text = Nothing
            txtEstado.Text = Nothing
            txtDetalle.Text = Nothing
            dtpFecha.Value = NearWeekDay(Now, dSchoolDay)
            ckAyudante.Checked = False
            txtAspecto.Text = Nothing
            txtAspecto.Tag = Nothing
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If
    End Sub

    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        ' On an add a new HIST element is created in XML_DATA but not attached until bNuevo is
        ' handled below.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement("HIST")
        XML_TMP.SetAttribute("ID_EST", txtEstudiante.Tag)
        ' The stored date is moved to the nearest school day, the same way the editor's default
        ' date is.
        XML_TMP.SetAttribute("FECHA", NearWeekDay(dtpFecha.Value.ToShortDateString, dSchoolDay))
        XML_TMP.SetAttribute("ID_DIS", txtAsignacion.Tag)
        XML_TMP.SetAttribute("ID_ASP", txtAspecto.Tag)
        ' Written as TRUE or FALSE so that the CBool in AddItem can read it back.
        XML_TMP.SetAttribute("AYUDANTE", ckAyudante.Checked.ToString.ToUpper)
        XML_TMP.SetAttribute("SALA", nudSala.Value.ToString)
        XML_TMP.SetAttribute("ID_ESTADO", txtEstado.Tag)
        XML_TMP.SetAttribute("COMENTARIO", txtDetalle.Text)
        ' GuardarAO reads dtpFecha, nudSala and txtAspecto.Tag, so it must run before Alter(False)
        ' clears them.
        If txtAspecto.Text <> Nothing AndAlso XML_TMP.ParentNode Is Nothing Then GuardarAO() ' an edited row has its record already
        Alter(False)
        ' Item is Nothing for an add, so a new row is created; for an edit the selected row is
        ' updated in place.
        AddItem(XML_TMP, Item)
        bSaved = False
        bAllSaved = False
        If bNuevo Then
            bNuevo = False
            ' Only new records are appended; edited ones are already children of XML_Datos.
            XML_Datos.AppendChild(XML_TMP)
        End If
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    ''' <summary>
    ''' Builds an ASIGNACION entry for the student with the editor's date, room and aspect, fixed
    ''' TRUE flags, empty IDs and a comment marking it as added from outside the program.
    ''' </summary>
    Private Sub GuardarAO()
        On Error Resume Next
        Dim AO As Xml.XmlElement = XML_SCHOOL.CreateElement("ASIGNACION")
        AO.SetAttribute("ID", "")
        AO.SetAttribute("ID_PRO", "")
        AO.SetAttribute("FECHA", NearWeekDay(dtpFecha.Value, dSchoolDay).ToShortDateString)
        AO.SetAttribute("ID_EST", txtEstudiante.Tag)
        AO.SetAttribute("SALA", nudSala.Value.ToString)
        AO.SetAttribute("ID_ASP", txtAspecto.Tag)
        AO.SetAttribute("ID_MAR", "")
        AO.SetAttribute("ID_AYU", "")
        AO.SetAttribute("ID_ESTADO", "")
        AO.SetAttribute("ASIGNACION", "TRUE")
        AO.SetAttribute("EJERCICIOS", "TRUE")
        AO.SetAttribute("CONCLUSION", "TRUE")
        AO.SetAttribute("TIEMPO", "")
        AO.SetAttribute("MENSAJE", "")
        AO.SetAttribute("COMENTARIO", "AO agregado por asignación fuera del programa")
        AO.SetAttribute("ENTREGADA", "TRUE")
        AO.SetAttribute("TEXTO_AD", "")
        ' ImportNode appends a copy of AO, not AO itself.
        XML_Asignaciones.AppendChild(XML_SCHOOL.ImportNode(AO, True))
        bAO = True
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing
        Alter(False)
        ' Closing the editor restores bSaved only when no accepted change is still waiting to be
        ' saved.
        If bAllSaved Then bSaved = True
    End Sub

    Private Sub lnkAsignacion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAsignacion.LinkClicked
        'seleccionamos el estado
        Dim sAsig As String = SelectDisType()
        'cargamos el estado
        If sAsig = Nothing Then
        Else
            txtAsignacion.Text = LoadText(sAsig)
            txtAsignacion.Tag = LoadID(sAsig)
        End If
    End Sub

    Private Sub lnkEstado_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstado.LinkClicked
        'seleccionamos el estado
        Dim sState As String = SelectState()
        'cargamos el estado
        txtEstado.Text = LoadText(sState)
        txtEstado.Tag = LoadID(sState)
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
                               "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Choosing No discards the pending changes by reloading the data through
                ' LoadTotalData; Yes saves them first.
                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
        bResult = True '*** cambiar este valor a true solo si se desea regresar a la selección de estudiante
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Public Sub Guardar()
        ' XmlDoc refers to the shared XML_DATA object, so Load replaces its whole content with the
        ' disk copy. The in-memory XML_Datos section then takes the place of the freshly loaded
        ' HISTASIG, and the file is saved. ReplaceChild works because XML_Datos belongs to the
        ' same document.
        Dim XmlDoc As Xml.XmlDocument = XML_DATA
        XmlDoc.Load(Application.StartupPath & "\DATA.xml")
        XmlDoc.DocumentElement.ReplaceChild(XML_Datos, XmlDoc.DocumentElement.SelectSingleNode("HISTASIG"))
        XmlDoc.Save(Application.StartupPath & "\DATA.xml")
        ' SCHOOL.xml is rewritten the same way, but only after an AO entry was added.
        If bAO Then
            bAO = False
            XmlDoc = XML_SCHOOL
            XmlDoc.Load(Application.StartupPath & "\SCHOOL.xml")
            XmlDoc.DocumentElement.ReplaceChild(XML_Asignaciones, XmlDoc.DocumentElement.SelectSingleNode("ASIGNACIONES"))
            XmlDoc.Save(Application.StartupPath & "\SCHOOL.xml")
        End If
        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & _
                               "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Clears both flags, calls LoadTotalData, then takes the section references again from
    ''' XML_DATA and XML_SCHOOL, so the form works on what the documents now hold, and relists the
    ''' current student.
    ''' </summary>
    Public Sub Cancelar()
        bAllSaved = True
        bSaved = True
        LoadTotalData()
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        XML_Asignaciones = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        LoadAsignaciones()
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        ' bNuevo together with an empty XML_TMP makes Alter show a blank editor, and makes
        ' btSiModificar create and append a new element.
        bNuevo = True
        XML_TMP = Nothing
        Alter()
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = lvLista.SelectedItems.Item(0)
            If Item IsNot Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Uses the same date, student and type lookup as editing; the removal stays in
                    ' memory until Guardar.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@FECHA='" & Item.Text & "' and @ID_EST=" + txtEstudiante.Tag + " and @ID_DIS='" + Item.Tag + "']"))
                    lvLista.Items.Remove(Item)
                    lvLista.Refresh()
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If
    End Sub

    Private Sub btPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        ' Exports the list as currently shown, in its present sort order, to HTML.
        HTML_Listview(lvLista, Me.Text)
    End Sub

    Private Sub lnkAspecto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub
    Private Sub lnkAspecto_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAspecto.LinkClicked
        Dim sAspecto As String
        'seleccionamos el estado
        If txtAsignacion.Text <> Nothing Then
            sAspecto = SelectAspect(txtAsignacion.Tag)
        Else
            sAspecto = SelectAspect()
        End If
        'cargamos el estado
        txtAspecto.Text = LoadText(sAspecto)
        txtAspecto.Tag = LoadID(sAspecto)
    End Sub
End Class
