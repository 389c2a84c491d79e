' Maintains the ASPECTOS and ASPECTO_DETALLE sections of the shared XML data through a form with a
' list of aspect elements and a second list of the detail elements that belong to the selected
' aspect. Both sections are held as live XmlElement references into modFunction.XML_DATA, so
' edits, additions and deletions change the in-memory document directly, and Guardar writes the
' two sections back to DATA.xml. Editing goes through a panel that Alter or AlterD shows while the
' list area is disabled, until the user confirms or cancels. The confirm handlers copy the fields
' into XML_TMP or XML_TMP_Det and append that element only when bNuevo is set. bSaved and
' bAllSaved track pending changes for the cancel and close prompts.
Imports System.Xml
Imports dormevan.Library.ListViewColumnSort

Public Class frmMantAspec

#Region "Variables Generales"
    ''' <summary>
    ''' XML_Datos is the ASPECTOS section element itself, not a copy; XML_TMP holds the aspect
    ''' element being edited, and Nothing there means a new one is being added.
    ''' </summary>
    Dim XML_Datos As XmlElement, XML_TMP As XmlElement
    ''' <summary>
    ''' Same pairing for details: the ASPECTO_DETALLE section and the DETALLE element under edit.
    ''' </summary>
    Private XML_Datos_Det As XmlElement, XML_TMP_Det As XmlElement
    ''' <summary>
    ''' bAllSaved turns False on any confirmed change or deletion and back to True only on save or
    ''' discard; bSaved also turns False from typing in the watched text boxes.
    ''' </summary>
    Dim bSaved As Boolean = True, bAllSaved As Boolean = True
    ''' <summary>
    ''' bInit stays True until LoadInitData has wired the handlers; bNuevo tells a confirm handler
    ''' to append the edited element and is shared by both editors.
    ''' </summary>
    Dim bInit As Boolean = True, bNuevo As Boolean = False
    ''' <summary>
    ''' ID of the aspect whose details are listed, set by VerDetalle and emptied when nothing is
    ''' selected; every detail lookup uses it, and new details store it as ID_ASP.
    ''' </summary>
    Dim sIdAsp As String = vbNullString
    ''' <summary>
    ''' Item is the aspect row under edit and ItemD the detail row; Nothing makes AddItem and
    ''' AddItemD append a new row instead of updating one.
    ''' </summary>
    Dim Item, ItemD As ListViewItem

    ''' <summary>
    ''' NODO_Hijo_Det also names the attribute that holds a detail's text.
    ''' </summary>
    Const NODO As String = "ASPECTOS"
    Const NODO_Hijo As String = "ASPECTO"
    Const NODO_Det As String = "ASPECTO_DETALLE"
    Const NODO_Hijo_Det As String = "DETALLE"
#End Region

#Region "Inicialización"
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Adaptar al nivel de resolución actual
        modFunction.TouchAjust(Me)
        LoadInitData()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
    End Sub
    ''' <summary>
    ''' Handlers are attached only after LoadData has filled the list, and bInit is cleared after
    ''' that, so startup never marks the form as changed.
    ''' </summary>
    Private Sub LoadInitData()
        LoadData()
        AssignSub()
        bInit = False
        LoadIcons()
        modFunction.AddSoundEvent(Me)

        'Desplazar Formularios
        MoveControl.AsignarEventos(Me.paValues, False)
        MoveControl.AsignarEventos(Me.paDetalle, False)
    End Sub
    ''' <summary>
    ''' Takes both sections straight from the shared document and rebuilds the aspect list; the
    ''' detail list is only cleared, because VerDetalle fills it per selection. Cancelar reuses this
    ''' after a reload.
    ''' </summary>
    Private Sub LoadData()
        Dim Filtro As String = "*" 'Filtro que se va a utilizar para buscar los nodos adecuados.
        XML_Datos = modFunction.XML_DATA.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Det = modFunction.XML_DATA.DocumentElement.SelectSingleNode(NODO_Det)

        Me.lvLista.Items.Clear() : Me.lvDetalle.Items.Clear()
        Me.lvLista.BeginUpdate()
        For Each xmlNodo As XmlElement In XML_Datos.ChildNodes
            AddItem(xmlNodo, Nothing)
        Next
        Me.lvLista.EndUpdate()
        ' Columns 1 to 3 are the LECTURA, DEMOSTRACION and DISCURSO flag columns, in the order
        ' AddItem adds them.
        modFunction.ChangeAOColumnColor(Me.lvLista, 1, 2, 3)
    End Sub
#End Region

#Region "Metodos Generales"
    'Añadir un Item al Listview
    Private Sub AddItem(ByVal xmlNodo As XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        ' Errors are skipped statement by statement, for example CBool on a flag attribute whose
        ' text is not a Boolean.
        On Error Resume Next
        ' A new row gets subitems in column order: ID, the three flags as "X" or blank, NOMBRE,
        ' category text, IMPLICA. Because Item is ByRef, the caller's variable receives the new
        ' row.
        If Item Is Nothing Then
            Item = Me.lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("LECTURA")), "X", ""))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("DEMOSTRACION")), "X", ""))
            Item.SubItems.Add(IIf(CBool(xmlNodo.GetAttribute("DISCURSO")), "X", ""))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(LoadCategory(xmlNodo.GetAttribute("CATEGORIA"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("IMPLICA"))
        Else
            ' An existing row is updated through each column header's Index, and its flag colours
            ' are redone here since LoadData colours the list only once.
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(Me.Lectura.Index).Text = IIf(CBool(xmlNodo.GetAttribute("LECTURA")), "X", "")
            Item.SubItems(Me.Demostración.Index).Text = IIf(CBool(xmlNodo.GetAttribute("DEMOSTRACION")), "X", "")
            Item.SubItems(Me.Discurso.Index).Text = IIf(CBool(xmlNodo.GetAttribute("DISCURSO")), "X", "")
            Item.SubItems(Me.Nombre.Index).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(Me.Categoria.Index).Text = LoadCategory(xmlNodo.GetAttribute("CATEGORIA"), True)
            Item.SubItems(Me.Implica.Index).Text = xmlNodo.GetAttribute("IMPLICA")
            modFunction.ChangeAOColumnColor(Item, Me.Lectura.Index, Me.Demostración.Index, Me.Discurso.Index)
        End If
    End Sub
    'Modificar contenido
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        ' True opens the editor panel; False clears every field and hands control back to the
        ' list.
        If bVer Then
            If Not XML_TMP Is Nothing Then
                Me.txtID.Text = XML_TMP.GetAttribute("ID")
                Me.txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                Me.txtCategoria.Text = LoadCategory(XML_TMP.GetAttribute("CATEGORIA"), False)
                ' Text shows the category as LoadCategory returns it, while Tag keeps the raw
                ' CATEGORIA value that btSiModificar_Click writes back.
                Me.txtCategoria.Tag = XML_TMP.GetAttribute("CATEGORIA")
                Me.ckLectura.Checked = CBool(XML_TMP.GetAttribute("LECTURA"))
                Me.ckDemostracion.Checked = CBool(XML_TMP.GetAttribute("DEMOSTRACION"))
                Me.ckDiscurso.Checked = CBool(XML_TMP.GetAttribute("DISCURSO"))
                Me.txtImplica.Text = XML_TMP.GetAttribute("IMPLICA")
                ' GetAttribute returns an empty string for a missing attribute, so an element
                ' without ACTIVO opens as active instead of reaching CBool.
                If Not XML_TMP.GetAttribute("ACTIVO") Is Nothing AndAlso XML_TMP.GetAttribute("ACTIVO") <> vbNullString Then
                    Me.ckActivo.Checked = CBool(XML_TMP.GetAttribute("ACTIVO"))
                Else
                    Me.ckActivo.Checked = True
                End If
            Else
                ' In add mode the ID is filled and the point starts active; the other fields keep
                ' what the last Alter(False) left.
                Me.txtID.Text = modFunction.NewID(XML_Datos, "ID")
                Me.ckActivo.Checked = True
            End If
            Me.paValues.Visible = True
            ' Disabling the list area forces a confirm or cancel before another row can be picked.
            ' Filling the text boxes above fires Texts_Changed, so even opening a row sets bSaved
            ' False.
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
            Me.txtNombre.Select()
        Else
            Me.txtID.Text = vbNullString
            Me.txtNombre.Text = vbNullString : Me.txtCategoria.Text = vbNullString : Me.txtCategoria.Tag = vbNullString
            Me.ckLectura.Checked = False : Me.ckDemostracion.Checked = False : Me.ckDiscurso.Checked = False
            Me.ckActivo.Checked = False
            Me.txtImplica.Text = vbNullString
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paValues.Visible = False
        End If
    End Sub
#End Region

#Region "Metodos Botones"
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                ' The ID is compared unquoted, as a number: a row with text 7 gives *[@ID=7].
                ' Keeping Item lets the confirm update this row in place.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")
                Alter()
            End If
        End If
    End Sub
    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        'Si aun no a guardado los cambios, preguntar. En otros casos, simplemente cerrar. 
        If Not bAllSaved Then
            Dim Respuesta As Integer = MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Answering No drops the in-memory edits by calling LoadTotalData and marks everything
            ' saved, so the dispose handler sees no pending changes.
            If Respuesta = Windows.Forms.DialogResult.No Then
                Me.bSaved = True : Me.bAllSaved = True
                modFunction.LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Me.Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Reloads DATA.xml from the startup folder so the other sections come from disk, then swaps in
    ''' this form's two section elements and saves. ReplaceChild only accepts these elements if they
    ''' belong to XML_DATA.
    ''' </summary>
    Public Sub Guardar()
        With XML_DATA
            .Load(Application.StartupPath & "\DATA.xml") 'Se vuelve a cargar el archivo.
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .DocumentElement.ReplaceChild(XML_Datos_Det, .DocumentElement.SelectSingleNode(NODO_Det))
            .Save(Application.StartupPath & "\DATA.xml")
            Me.bSaved = True : Me.bAllSaved = True
        End With
    End Sub
    ''' <summary>
    ''' Only these five text boxes mark the form as changed while typing; the confirm handlers set
    ''' the flags for the remaining fields.
    ''' </summary>
    Private Sub AssignSub()
        AddHandler Me.txtID.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtCategoria.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtIdD.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtDetalle.TextChanged, AddressOf Texts_Changed
    End Sub
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then
            bSaved = False
        End If
    End Sub
    ''' <summary>
    ''' Removes every detail whose ID_ASP equals the selected aspect's ID before removing the
    ''' aspect, so no detail is left pointing at a missing aspect. Nothing reaches DATA.xml until
    ''' Guardar.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Me.lvDetalle.Items.Clear()

        Me.lvLista.BeginUpdate()
        If Me.lvLista.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = Me.lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'Borrar los Nodos en Detalle
                    For Each xmlNodo As XmlElement In XML_Datos_Det.SelectNodes("*[@ID_ASP=" & Item.Text & "]")
                        XML_Datos_Det.RemoveChild(xmlNodo)
                    Next
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]"))

                    Me.lvLista.Items.Remove(Item)
                    Me.lvLista.Refresh()

                    Me.bSaved = False : Me.bAllSaved = False
                End If
            End If
        End If
        Me.lvLista.EndUpdate()
    End Sub
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Clearing XML_TMP makes Alter fill in a new ID, and bNuevo makes the confirm append the
    ''' element. Item is not cleared here; this relies on the last confirm or cancel having reset
    ''' it.
    ''' </summary>
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        Me.lvDetalle.Items.Clear()
        Alter()
    End Sub
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' bSaved decides rather than bAllSaved, so typing in an open editor also counts as a
        ' change to cancel.
        If Not bSaved Then
            Dim Respuesta As Integer = MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Respuesta = Windows.Forms.DialogResult.Yes Then
                Me.Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.lvDetalle.Items.Clear()
    End Sub
    ''' <summary>
    ''' LoadData runs after LoadTotalData, so the sections it takes from modFunction.XML_DATA are
    ''' whatever that call left there, and both lists are rebuilt from them.
    ''' </summary>
    Public Sub Cancelar()
        Me.bSaved = True : Me.bAllSaved = True
        modFunction.LoadTotalData()
        Me.LoadData()
    End Sub
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        LViewOrder(Me.lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        ' A Nothing XML_TMP means add mode: a new ASPECTO element is created and is appended below
        ' only when bNuevo is set.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        XML_TMP.SetAttribute("ID", Me.txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", Me.txtNombre.Text)
        XML_TMP.SetAttribute("CATEGORIA", Me.txtCategoria.Tag)
        ' The three flags are stored as "TRUE" or "FALSE", while ACTIVO keeps Boolean.ToString
        ' casing such as "True"; CBool reads both when the element is shown again.
        XML_TMP.SetAttribute("LECTURA", UCase(Me.ckLectura.Checked.ToString))
        XML_TMP.SetAttribute("DEMOSTRACION", UCase(Me.ckDemostracion.Checked.ToString))
        XML_TMP.SetAttribute("DISCURSO", UCase(Me.ckDiscurso.Checked.ToString))
        XML_TMP.SetAttribute("IMPLICA", Me.txtImplica.Text)
        XML_TMP.SetAttribute("ACTIVO", Me.ckActivo.Checked.ToString)

        ' The fields must be read before Alter(False) clears them; AddItem then updates the row
        ' being edited, or appends one when Item is Nothing.
        Alter(False)
        AddItem(XML_TMP, Item)
        bSaved = False : bAllSaved = False
        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If
        ' Resetting both lets the next add start from Nothing.
        Item = Nothing
        XML_TMP = Nothing
    End Sub
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing : Item = Nothing
        Alter(False)
        ' Restores bSaved only when no confirmed change is pending, undoing the flag the text
        ' boxes raised while the editor was open.
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub lvDetalle_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvDetalle.ColumnClick
        LViewOrder(Me.lvDetalle, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
    Private Sub lvLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.Click
        VerDetalle()
    End Sub
    ''' <summary>
    ''' Runs on both click and selection change. It lists the details whose ID_ASP equals the
    ''' selected aspect's ID and keeps that ID in sIdAsp for the detail editor; with no selection
    ''' the list is cleared and sIdAsp emptied.
    ''' </summary>
    Private Sub VerDetalle()
        Dim Item As ListViewItem
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                sIdAsp = Trim(Item.Text)
                Me.lvDetalle.Items.Clear()
                Me.lvDetalle.BeginUpdate()
                For Each xmlNodo As XmlElement In XML_Datos_Det.SelectNodes("*[@ID_ASP=" & sIdAsp & "]")
                    ' AddItemD tests the ItemD field, not its parameter, so the field must be
                    ' Nothing for each node to get a new row.
                    ItemD = Nothing
                    AddItemD(xmlNodo, Nothing)
                Next
                Me.lvDetalle.EndUpdate()
            Else
                sIdAsp = vbNullString
            End If
        Else
            sIdAsp = vbNullString
            Me.lvDetalle.Items.Clear()
        End If
    End Sub
    'Añadir un Item al Listview
    Private Sub AddItemD(ByVal xmlNodo As XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        ' The optional parameter is not read: the ItemD field decides between appending a row and
        ' updating the row under edit.
        If ItemD Is Nothing Then
            ItemD = Me.lvDetalle.Items.Add(xmlNodo.GetAttribute("ID"))
            ItemD.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            ' The detail text comes from the attribute named by NODO_Hijo_Det and goes in the
            ' third column; PAGINA comes last.
            ItemD.SubItems.Add(xmlNodo.GetAttribute(NODO_Hijo_Det))
            ItemD.SubItems.Add(xmlNodo.GetAttribute("PAGINA"))
        Else
            ItemD.Text = xmlNodo.GetAttribute("ID")
            ItemD.SubItems(Me.DetNombre.Index).Text = xmlNodo.GetAttribute("NOMBRE")
            ItemD.SubItems(Me.DetDetalle.Index).Text = xmlNodo.GetAttribute(NODO_Hijo_Det)
            ItemD.SubItems(Me.colPagina.Index).Text = xmlNodo.GetAttribute("PAGINA")
        End If
    End Sub
    'Modificar Detalle
    Private Sub AlterD(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then
            If Not XML_TMP_Det Is Nothing Then
                Me.txtIdD.Text = XML_TMP_Det.GetAttribute("ID")
                Me.txtPagina.Text = XML_TMP_Det.GetAttribute("PAGINA")
                Me.txtNombreD.Text = XML_TMP_Det.GetAttribute("NOMBRE")
                Me.txtDetalle.Text = XML_TMP_Det.GetAttribute(NODO_Hijo_Det)
            Else
                ' The new detail ID is requested with the current aspect's ID. Details are found
                ' by ID_ASP and ID together, so an ID identifies a detail only within one aspect.
                Me.txtIdD.Text = modFunction.NewIDMultiple(XML_Datos_Det, "ID", "ID_ASP", sIdAsp)
            End If
            Me.paDetalle.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
            Me.txtNombreD.Select()
        Else
            Me.txtIdD.Text = vbNullString
            Me.txtPagina.Text = vbNullString
            Me.txtNombreD.Text = vbNullString
            Me.txtDetalle.Text = vbNullString
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paDetalle.Visible = False
        End If
    End Sub
    Private Sub btSiModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificarD.Click
        On Error Resume Next
        ' As in the aspect editor, Nothing means a new DETALLE element. ID_ASP always takes
        ' sIdAsp, which links the detail to the aspect selected when the editor opened.
        If XML_TMP_Det Is Nothing Then XML_TMP_Det = XML_DATA.CreateElement(NODO_Hijo_Det)
        XML_TMP_Det.SetAttribute("ID", Me.txtIdD.Text)
        XML_TMP_Det.SetAttribute("ID_ASP", sIdAsp)
        XML_TMP_Det.SetAttribute("PAGINA", Me.txtPagina.Text)
        XML_TMP_Det.SetAttribute("NOMBRE", Me.txtNombreD.Text)
        XML_TMP_Det.SetAttribute(NODO_Hijo_Det, Me.txtDetalle.Text)
        AlterD(False)
        AddItemD(XML_TMP_Det, ItemD)
        bSaved = False : bAllSaved = False
        ' bNuevo is the same flag the aspect editor uses; btAgregarD_Click set it.
        If bNuevo Then
            bNuevo = False
            XML_Datos_Det.AppendChild(XML_TMP_Det)
        End If
        ItemD = Nothing
        XML_TMP_Det = Nothing
    End Sub
    Private Sub btNoModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificarD.Click
        bNuevo = False
        XML_TMP_Det = Nothing : ItemD = Nothing
        AlterD(False)
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub btAgregarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregarD.Click
        bNuevo = True : ItemD = Nothing : XML_TMP_Det = Nothing
        AlterD()
    End Sub
    Private Sub lvDetalle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDetalle.DoubleClick
        btModificarD_Click(sender, e)
    End Sub
    Private Sub btModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificarD.Click
        If Me.lvDetalle.SelectedItems.Count > 0 Then
            ItemD = Me.lvDetalle.SelectedItems(0)
            If Not ItemD Is Nothing Then
                ' Example: aspect 3 and row 2 give *[@ID_ASP=3 and @ID=2], with both values
                ' compared as numbers.
                XML_TMP_Det = XML_Datos_Det.SelectSingleNode("*[@ID_ASP=" & sIdAsp & " and @ID=" & ItemD.Text & "]")
                AlterD()
            End If
        End If
    End Sub
    Private Sub btBorrarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrarD.Click
        If Me.lvDetalle.SelectedItems.Count > 0 Then
            Me.lvDetalle.BeginUpdate()
            Dim Item As ListViewItem = Me.lvDetalle.SelectedItems(0)
            If Not Item Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Removes only this one detail node; the aspect element is left as it is.
                    XML_Datos_Det.RemoveChild(XML_Datos_Det.SelectSingleNode("*[@ID_ASP=" & sIdAsp & " and @ID=" & Item.Text & "]"))

                    Me.lvDetalle.Items.Remove(Item)
                    Me.lvDetalle.Refresh()

                    Me.bSaved = False : Me.bAllSaved = False
                End If
            End If
            Me.lvDetalle.EndUpdate()
        End If
    End Sub
    Private Sub LoadIcons()
        Me.btAgregar.Image = LoadImg(eImage.iAdd)
        Me.btAgregarD.Image = LoadImg(eImage.iAdd)
        Me.btBorrar.Image = LoadImg(eImage.iDel)
        Me.btBorrarD.Image = LoadImg(eImage.iDel)
        Me.btGuardar.Image = LoadImg(eImage.iSave)
        Me.btModificar.Image = LoadImg(eImage.iModify)
        Me.btModificarD.Image = LoadImg(eImage.iModify)
        Me.btNoModificar.Image = LoadImg(eImage.iCancel)
        Me.btNoModificarD.Image = LoadImg(eImage.iCancel)
        Me.btSiModificar.Image = LoadImg(eImage.iModify)
        Me.btSiModificarD.Image = LoadImg(eImage.iModify)
        Me.btCancelar.Image = LoadImg(eImage.iCancel)
        Me.btPrintList.Image = LoadImg(eImage.iPreview)
        Me.btCerrar.Image = LoadImg(eImage.iClose)
    End Sub
    Private Sub lnkCategoria_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCategoria.LinkClicked
        ' The chosen value goes to LoadText for display and to LoadID for the Tag, and the Tag is
        ' what gets saved as CATEGORIA.
        Dim Valor As String = modFunction.SelectCategory()
        Me.txtCategoria.Text = modFunction.LoadText(Valor)
        Me.txtCategoria.Tag = modFunction.LoadID(Valor)
    End Sub
    Private Sub btPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        HTML_Listview(Me.lvLista, Me.Text)
    End Sub
    ''' <summary>
    ''' The title is set first because btPrintList_Click passes Me.Text as the title of the listing.
    ''' </summary>
    Public Sub ViewList()
        Me.Text = "Listado de Aspectos de Oratoria"
        Me.btPrintList_Click(Nothing, Nothing)
    End Sub
    Private Sub lvLista_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLista.MouseMove
        Dim Item As ListViewItem = Me.lvLista.GetItemAt(e.X, e.Y)
        If Not Item Is Nothing Then
            ' Subitem 6 is IMPLICA, as AddItem lays the row out; CutText shortens it with a limit
            ' of 45 before it goes into the tooltip.
            If Item.SubItems(6).Text <> vbNullString Then
                Me.ToolTip1.SetToolTip(Me.lvLista, "Implica:" & vbLf & CutText(Item.SubItems(6).Text, 45, Nothing, 0))
            Else
                Me.ToolTip1.RemoveAll()
            End If
        End If
    End Sub
    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
        VerDetalle()
    End Sub
    Private Sub frmMantAspec_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Passes bAllSaved so the disposal code knows whether changes to the sections are still
        ' unsaved.
        modFunction.FormDisposing(Me, bAllSaved, True)
    End Sub
#End Region

End Class
