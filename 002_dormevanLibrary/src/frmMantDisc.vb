''' <summary>
''' Maintains the DISCURSOS section of the shared XML_DATA document through a list view and an edit
''' panel. LoadData copies each child element into one list row, and AddItem keeps the row's columns
''' in the same order as the element's attributes. Agregar and Modificar open the panel through
''' Alter with XML_TMP either empty or pointing at the chosen element. btSiModificar writes the
''' panel back into that element and its row. Changes stay in memory, and bSaved and bAllSaved track
''' them until Guardar writes the section to DATA.xml or Cancelar reloads it.
''' </summary>
Public Class frmMantDisc
    ''' <summary>
    ''' The DISCURSOS element taken from XML_DATA; edits, additions and deletions act on it directly
    ''' and are only persisted when Guardar swaps it into the freshly loaded file.
    ''' </summary>
    Private XML_Datos As Xml.XmlElement
    ''' <summary>
    ''' Element being edited in the panel; Nothing means the panel is creating a new record, which
    ''' gets an ID from NewID and a new element on accept.
    ''' </summary>
    Private XML_TMP As Xml.XmlElement
    ''' <summary>
    ''' bSaved marks pending changes in the current session, bAllSaved marks changes to XML_Datos
    ''' not yet written to disk, and bInit keeps Texts_Changed from flagging changes while the form
    ''' loads.
    ''' </summary>
    Private bSaved As Boolean = True, bAllSaved As Boolean = True, bInit As Boolean = True
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' List row being modified, set by btModificar_Click; it stays Nothing for new records so
    ''' AddItem creates a row instead of overwriting one.
    ''' </summary>
    Private Item As ListViewItem
    Private Const NODO = "DISCURSOS", NODO_Hijo = "DISCURSO"

    Public Sub New()
        InitializeComponent()
        TouchAjust(Me)
    End Sub

    Private Sub frmMantDisc_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bAllSaved, True)
    End Sub
    Private Sub frmMantDisc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled before AssignSub attaches the change handlers, and bInit is cleared
        ' only after both.
        LoadData()
        LoadIcons()
        AddSoundEvent(Me)
        AssignSub()
        bInit = False
        nudCantidad.Maximum = nSalasMaximas
        MoveControl.AsignarEventos(paValues, False)
    End Sub
#Region "Load Data"
    Private Sub LoadData()
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        lvLista.Items.Clear()
        For Each xmlNodo As Xml.XmlElement In XML_Datos.ChildNodes
            AddItem(xmlNodo)
        Next
    End Sub
    ''' <summary>
    ''' Item is ByRef, so when a new row is created the caller's variable receives it. Column
    ''' positions 0 to 15 must match in both branches. Flag attributes are converted to Boolean by
    ''' IIf, so values such as "TRUE"/"FALSE" written by btSiModificar show as "X" or blank.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        If Item Is Nothing Then 'Nuevo
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("SIGLAS"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("TIEMPO"))
            Item.SubItems.Add(xmlNodo.GetAttribute("MENSAJE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("DETALLE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("MESES"))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("AYUDANTE"), "X", ""))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("ASIGNACION"), "X", ""))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("EJERCICIOS"), "X", ""))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("CONCLUSION"), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("CANTIDAD"))
            Item.SubItems.Add(LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("LECTURA"), "X", ""))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("DEMOSTRACION"), "X", ""))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute(NODO_Hijo), "X", ""))
        Else 'Modificar el Item
            ' Overwrites the existing row in place, using the same column indexes the Add branch
            ' produced.
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("SIGLAS")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(3).Text = xmlNodo.GetAttribute("TIEMPO")
            Item.SubItems(4).Text = xmlNodo.GetAttribute("MENSAJE")
            Item.SubItems(5).Text = xmlNodo.GetAttribute("DETALLE")
            Item.SubItems(6).Text = xmlNodo.GetAttribute("MESES")
            Item.SubItems(7).Text = IIf(xmlNodo.GetAttribute("AYUDANTE"), "X", "")
            Item.SubItems(8).Text = IIf(xmlNodo.GetAttribute("ASIGNACION"), "X", "")
            Item.SubItems(9).Text = IIf(xmlNodo.GetAttribute("EJERCICIOS"), "X", "")
            Item.SubItems(10).Text = IIf(xmlNodo.GetAttribute("CONCLUSION"), "X", "")
            Item.SubItems(11).Text = xmlNodo.GetAttribute("CANTIDAD")
            Item.SubItems(12).Text = LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True)
            Item.SubItems(13).Text = IIf(xmlNodo.GetAttribute("LECTURA"), "X", "")
            Item.SubItems(14).Text = IIf(xmlNodo.GetAttribute("DEMOSTRACION"), "X", "")
            Item.SubItems(15).Text = IIf(xmlNodo.GetAttribute(NODO_Hijo), "X", "")
        End If
    End Sub
    ''' <summary>
    ''' With bVer True, the panel is filled from XML_TMP, or given a new ID when adding, and the
    ''' list side is disabled. With False, every field is cleared, Meses is reset to 1, and the list
    ''' side is re-enabled.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then 'Alteramos para Guardar
            If XML_TMP IsNot Nothing Then
                txtID.Text = XML_TMP.GetAttribute("ID")
                txtSiglas.Text = XML_TMP.GetAttribute("SIGLAS")
                txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                txtTiempo.Text = XML_TMP.GetAttribute("TIEMPO")
                txtMensaje.Text = XML_TMP.GetAttribute("MENSAJE")
                txtDetalle.Text = XML_TMP.GetAttribute("DETALLE")
                nudMeses.Value = CInt(XML_TMP.GetAttribute("MESES"))
                ckAyudante.Checked = XML_TMP.GetAttribute("AYUDANTE")
                ckAsignacion.Checked = XML_TMP.GetAttribute("ASIGNACION")
                ckEjercicios.Checked = XML_TMP.GetAttribute("EJERCICIOS")
                ckConclusion.Checked = XML_TMP.GetAttribute("CONCLUSION")
                nudCantidad.Value = CInt(XML_TMP.GetAttribute("CANTIDAD"))
                txtSexo.Text = LoadSex(XML_TMP.GetAttribute("SEXO_EST"), True)
                ' The Tag keeps the raw SEXO_EST value that is written back on accept, while Text
                ' shows the form returned by LoadSex.
                txtSexo.Tag = XML_TMP.GetAttribute("SEXO_EST")
                ckLectura.Checked = XML_TMP.GetAttribute("LECTURA")
                ckDemostracion.Checked = XML_TMP.GetAttribute("DEMOSTRACION")
                ckDiscurso.Checked = XML_TMP.GetAttribute(NODO_Hijo)
            Else
                txtID.Text = NewID(XML_Datos, "ID")
            End If
            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else
            txtID.Text = Nothing
            txtSiglas.Text = Nothing
            txtNombre.Text = Nothing
            txtMensaje.Text = Nothing
            txtTiempo.Text = Nothing
            txtDetalle.Text = Nothing
            nudCantidad.Value = nudCantidad.Minimum
            nudMeses.Value = 1
            txtSexo.Text = Nothing
            txtSexo.Tag = Nothing
            ckAyudante.Checked = False
            ckAsignacion.Checked = False
            ckEjercicios.Checked = False
            ckConclusion.Checked = False
            ckLectura.Checked = False
            ckDemostracion.Checked = False
            ckDiscurso.Checked = False
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If
    End Sub
#End Region
#Region "Modificar Items"
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems(0)
            If Item IsNot Nothing Then
                ' The ID from the row is placed unquoted in the XPath predicate, so the first
                ' child element whose ID attribute compares equal to it is selected.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")
                Alter()
            End If
        End If
    End Sub
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If bAllSaved = False Then
            ' Answering No drops pending edits through LoadTotalData before closing. Answering Yes
            ' saves through btGuardar_Click, which also shows its confirmation box.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
                'Guardamos y luego cerramos
            End If
        End If
        Me.Close()
    End Sub
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' XML_DATA is reloaded from DATA.xml before the replace, so only this form's DISCURSOS section
    ''' carries in-memory changes into the saved file. Any other unsaved change held in XML_DATA is
    ''' replaced by what is on disk. Because the same XmlDocument object is reloaded, XML_Datos
    ''' still belongs to it and ReplaceChild accepts it.
    ''' </summary>
    Public Sub Guardar()
        With XML_DATA
            .Load(Application.StartupPath & "\DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
        End With
        bSaved = True
        bAllSaved = True
    End Sub
    ''' <summary>
    ''' Any change in these controls after loading marks the session unsaved through Texts_Changed.
    ''' </summary>
    Private Sub AssignSub()
        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtSiglas.TextChanged, AddressOf Texts_Changed
        AddHandler txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler txtTiempo.TextChanged, AddressOf Texts_Changed
        AddHandler txtDetalle.TextChanged, AddressOf Texts_Changed
        AddHandler ckAyudante.CheckStateChanged, AddressOf Texts_Changed
        AddHandler ckAsignacion.CheckStateChanged, AddressOf Texts_Changed
        AddHandler ckEjercicios.CheckStateChanged, AddressOf Texts_Changed
        AddHandler ckConclusion.CheckStateChanged, AddressOf Texts_Changed
        AddHandler nudCantidad.ValueChanged, AddressOf Texts_Changed
        AddHandler nudMeses.ValueChanged, AddressOf Texts_Changed
        AddHandler txtSexo.TextChanged, AddressOf Texts_Changed
    End Sub
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If bInit Then Exit Sub
        bSaved = False
    End Sub
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = lvLista.SelectedItems(0)
            ' Removal happens only after the user confirms, and both the XML element and its row
            ' are dropped so they stay in step.
            If Item IsNot Nothing AndAlso MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]"))
                lvLista.Items.Remove(Item)
                lvLista.Refresh()
                ' Both flags are cleared because the deletion changes XML_Datos itself and must be
                ' saved to reach the file.
                bSaved = False
                bAllSaved = False
            End If
        End If
    End Sub
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub
#End Region
#Region "Botones"
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        Alter()
    End Sub
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' The prompt appears only when the session has unsaved changes; otherwise the user is told
        ' there is nothing to cancel.
        If bSaved = False Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Public Sub Cancelar()
        bSaved = True
        bAllSaved = True
        ' LoadData runs after LoadTotalData so the list and XML_Datos are rebuilt from XML_DATA as
        ' it stands after that call.
        LoadTotalData()
        LoadData()
    End Sub
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorting compares every column as text, so numeric columns such as ID order lexically,
        ' for example "10" before "9".
        LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        ' A new element is created from XML_DATA so it belongs to the same document as XML_Datos,
        ' which AppendChild requires.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        XML_TMP.SetAttribute("ID", txtID.Text)
        XML_TMP.SetAttribute("SIGLAS", txtSiglas.Text)
        XML_TMP.SetAttribute("NOMBRE", txtNombre.Text)
        XML_TMP.SetAttribute("TIEMPO", txtTiempo.Text)
        XML_TMP.SetAttribute("MENSAJE", txtMensaje.Text)
        XML_TMP.SetAttribute("DETALLE", txtDetalle.Text)
        XML_TMP.SetAttribute("MESES", nudMeses.Value.ToString)
        ' Booleans are stored as "TRUE"/"FALSE" by upper-casing Checked.ToString, and AddItem and
        ' Alter read them back by implicit conversion.
        XML_TMP.SetAttribute("AYUDANTE", UCase(ckAyudante.Checked.ToString))
        XML_TMP.SetAttribute("ASIGNACION", UCase(ckAsignacion.Checked.ToString))
        XML_TMP.SetAttribute("EJERCICIOS", UCase(ckEjercicios.Checked.ToString))
        XML_TMP.SetAttribute("CONCLUSION", UCase(ckConclusion.Checked.ToString))
        XML_TMP.SetAttribute("CANTIDAD", nudCantidad.Value.ToString)
        XML_TMP.SetAttribute("MESES", nudMeses.Value.ToString)
        XML_TMP.SetAttribute("SEXO_EST", txtSexo.Tag)
        XML_TMP.SetAttribute("LECTURA", UCase(ckLectura.Checked.ToString))
        XML_TMP.SetAttribute("DEMOSTRACION", UCase(ckDemostracion.Checked.ToString))
        XML_TMP.SetAttribute(NODO_Hijo, UCase(ckDiscurso.Checked.ToString))
        Alter(False)
        ' Item is Nothing for a new record, so AddItem adds a row; when modifying, it refreshes
        ' the selected row.
        AddItem(XML_TMP, Item)
        bSaved = False
        bAllSaved = False
        ' Only new elements are appended; a modified XML_TMP is already a child of XML_Datos and
        ' was updated in place by the SetAttribute calls.
        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If
        ' Clearing both references makes the next Agregar or Modificar start from a clean state.
        Item = Nothing
        XML_TMP = Nothing
    End Sub
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing
        Alter(False)
        ' Discarding the panel restores bSaved only when XML_Datos has no unsaved changes, so
        ' earlier accepted edits stay flagged.
        If bAllSaved Then bSaved = True
    End Sub
#End Region
    Private Sub LoadIcons()
        btAgregar.Image = LoadImg(eImage.iAdd)
        btBorrar.Image = LoadImg(eImage.iDel)
        btGuardar.Image = LoadImg(eImage.iSave)
        btModificar.Image = LoadImg(eImage.iModify)
        btNoModificar.Image = LoadImg(eImage.iCancel)
        btSiModificar.Image = LoadImg(eImage.iModify)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btCerrar.Image = LoadImg(eImage.iClose)
    End Sub
    Private Sub lnkSexo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSexo.LinkClicked
        ' The string from SelectSex is split into display text for the box and an ID kept in the
        ' Tag, which is what btSiModificar stores in SEXO_EST.
        Dim str As String = SelectSex()
        txtSexo.Text = LoadText(str)
        txtSexo.Tag = LoadID(str)
    End Sub
End Class
