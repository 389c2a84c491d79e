''' <summary>
''' Maintains the list of note types stored as TIPO child elements under the TIPO_NOTAS node of the
''' shared XML_DATA document, showing each element's ID and NOMBRE attributes as a list view row.
''' Add and modify open an edit panel filled from XML_TMP. Accepting writes the text boxes back to
''' that element, updates or creates the row, and appends new elements to XML_Datos. Guardar writes
''' the section to DATA.xml. bSaved and bAllSaved track pending edits and drive the close, cancel
''' and dispose prompts.
''' </summary>
Public Class frmMantTipoNota
    Public bResult As Boolean = False
    Private XML_Datos As Xml.XmlElement
    Private XML_TMP As Xml.XmlElement
    ''' <summary>
    ''' Cleared by text edits, accepted records and deletions. Reset when the form is saved or
    ''' discarded, or when an edit is abandoned with nothing else pending.
    ''' </summary>
    Private bSaved As Boolean = True
    ''' <summary>
    ''' False from the first accepted change or deletion until Guardar or a discard; close, cancel
    ''' and dispose check it.
    ''' </summary>
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' Stays True until Load finishes, so Texts_Changed ignores changes made during setup.
    ''' </summary>
    Private bInit As Boolean = True
    ''' <summary>
    ''' Set by btAgregar so that accepting appends the new element; modify leaves it False.
    ''' </summary>
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' Row being edited. It is Nothing for a new record, so AddItem creates a row instead of
    ''' rewriting one.
    ''' </summary>
    Private Item As ListViewItem

    Private Const NODO As String = "TIPO_NOTAS"
    Private Const NODO_Hijo As String = "TIPO"

    Public Sub New()
        InitializeComponent()
        TouchAjust(Me)
    End Sub

    Private Sub frmMantTipoNota_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmMantTipoNota_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadData()
        LoadIcons()
        AddSoundEvent(Me)
        AssignSub()

        ' Cleared only after all setup steps, so only the user's later text edits mark the form
        ' unsaved.
        bInit = False
        MoveControl.AsignarEventos(Me.paValues, False)

    End Sub

    Private Sub LoadData()
        ' XML_Datos is the node inside the in-memory XML_DATA document, not a copy, so every add,
        ' edit and delete changes that document directly.
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        lvLista.Items.Clear()
        Dim Elemento As Xml.XmlElement
        For Each Elemento In XML_Datos.ChildNodes
            AddItem(Elemento)
        Next

    End Sub

    ''' <summary>
    ''' Without Item, appends a row with ID as its text and NOMBRE as its second column. With Item,
    ''' rewrites that existing row in place. ByRef lets a caller receive the newly created row.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
        Else
            Item.UseItemStyleForSubItems = False
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
        End If
    End Sub

    ''' <summary>
    ''' True shows the edit panel and locks the list and buttons. False clears and hides it. With no
    ''' XML_TMP, a fresh ID is taken from NewID over the ID attributes of XML_Datos.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then
            If Not XML_TMP Is Nothing Then
                Me.txtID.Text = XML_TMP.GetAttribute("ID")
                Me.txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
            Else
                Me.txtID.Text = NewID(XML_Datos, "ID")
            End If
            Me.paValues.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False

        Else

            Me.txtID.Text = Nothing
            Me.txtNombre.Text = Nothing

            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paValues.Visible = False
        End If
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                ' XPath match on the ID attribute against the row text. XML_TMP then refers to the
                ' live element, so accepting edits it in place.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID='" & Item.Text & "']")
                Alter()
            End If
        End If
    End Sub

    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        ' Adding leaves XML_TMP empty, so a new TIPO element is created here. It joins XML_Datos
        ' only in the bNuevo branch below.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)

        XML_TMP.SetAttribute("ID", Me.txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", Me.txtNombre.Text)

        Alter(False)
        ' Item is Nothing after btAgregar, so a new row is added. After btModificar, the selected
        ' row is rewritten.
        AddItem(XML_TMP, Item)
        bSaved = False
        bAllSaved = False
        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If

        ' Cleared so the next add or modify starts with no leftover element or row.
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        XML_TMP = Nothing
        Item = Nothing
        bNuevo = False
        Alter(False)
        ' bSaved goes back to True only when no earlier accepted change is still unsaved.
        If bAllSaved Then bSaved = True
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' No throws away pending edits by reloading data; Yes saves first and shows the save
            ' confirmation.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
        bResult = True
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub Guardar()
        With XML_DATA
            ' The file is reloaded before the swap, so DATA.xml keeps its current on-disk content
            ' except for the TIPO_NOTAS node, which is replaced by the edited XML_Datos.
            .Load(Application.StartupPath & "\DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
            bSaved = True
            bAllSaved = True
        End With
    End Sub

    Private Sub AssignSub()
        ' Attached in code after loading rather than with Handles.
        AddHandler Me.txtID.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtNombre.TextChanged, AddressOf Texts_Changed
    End Sub

    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = Me.lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Removes the element whose ID matches the row. The change stays in memory
                    ' until Guardar.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID='" & Item.Text & "']"))
                    Me.lvLista.Items.Remove(Item)
                    Me.lvLista.Refresh()
                    bAllSaved = False
                    bSaved = False
                End If
            End If
        End If
    End Sub

    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        Me.btModificar_Click(sender, e)
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        Alter()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub Cancelar()
        bAllSaved = True
        bSaved = True
        ' LoadTotalData runs first so that LoadData re-selects TIPO_NOTAS from the reloaded
        ' document and rebuilds the list from it.
        LoadTotalData()
        LoadData()
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts rows by the clicked column, comparing values as strings.
        LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub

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
End Class
