' Maintains the MARCOS section of the shared XML_DATA document through a list view and an edit
' panel. LoadData copies each child element into a list row. Add, modify and double-click open the
' panel through Alter, holding the element being edited in XML_TMP and its row in Item until
' accept or cancel. Accept writes the panel back to the element and the row, while Guardar writes
' the whole section to DATA.xml. The flags bSaved and bAllSaved record what is still unsaved and
' decide which prompts cancel and close show.
Imports System.Xml
Imports melteLix

Public Class frmMantMarcos

    Private XML_Datos As Xml.XmlElement
    Private XML_TMP As Xml.XmlElement
    ''' <summary>
    ''' False whenever anything differs from the last save, including typing in the open panel;
    ''' cancel checks this flag.
    ''' </summary>
    Private bSaved As Boolean = True
    ''' <summary>
    ''' False only once a change has been accepted into XML_Datos or a row deleted; closing and
    ''' disposal check this flag.
    ''' </summary>
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' Keeps Texts_Changed from marking changes while the constructor is still running.
    ''' </summary>
    Private bInit As Boolean = True
    ''' <summary>
    ''' Tells the accept handler that XML_TMP is a new element that must be appended to XML_Datos.
    ''' </summary>
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' Row being edited, passed ByRef to AddItem so an edit updates it in place; Nothing means
    ''' accept adds a new row.
    ''' </summary>
    Private Item As ListViewItem
    Private Const NODO = "MARCOS" 'Nombre nodo principal
    Private Const NODO_Hijo = "MARCO" 'Nombre nodo hijo

    '**************************************************************************************
    '*                        ESTO ES PARTE DEL INIT
    '**************************************************************************************

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call LoadInitData()
        Call TouchAjust(Me)
    End Sub

    Private Sub LoadInitData()

        Call LoadData()
        Call LoadIcons()
        Call AddSoundEvent(Me)
        Call AssignSub()
        ' Cleared only after AssignSub has attached the change handlers.
        bInit = False
        Call MoveControl.AsignarEventos(paValues, False) 'Agrega el evento al panel de valores para moverlo
    End Sub

    Private Sub LoadData()

        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        lvLista.Items.Clear()

        For Each Dato As Xml.XmlElement In XML_Datos.ChildNodes
            Call AddItem(Dato)
        Next Dato

    End Sub

    ''' <summary>
    ''' With no Item a new row is added and, since Item is ByRef, handed back to the caller;
    ''' otherwise the existing row's four columns are overwritten.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        ' An error in any line is ignored and execution continues with the next line.
        On Error Resume Next
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("DETALLE"))
            ' OTRO holds text such as "TRUE" or "FALSE" and IIf converts it to Boolean, so "TRUE"
            ' shows an X and "FALSE" an empty cell.
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("OTRO"), "X", ""))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("DETALLE")
            Item.SubItems(3).Text = IIf(xmlNodo.GetAttribute("OTRO"), "X", "")
        End If
    End Sub

    '**************************************************************************************
    '*                        ESTO ES PARTE DE LAS FUNCIONES
    '**************************************************************************************

    Private Sub Alter(Optional ByVal bVer As Boolean = True)

        On Error Resume Next
        If bVer Then 'ver datos
            If Not XML_TMP Is Nothing Then
                txtID.Text = XML_TMP.GetAttribute("ID")
                txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                txtDetalle.Text = XML_TMP.GetAttribute("DETALLE")
                ckOtro.Checked = XML_TMP.GetAttribute("OTRO")
            Else
                ' With no element loaded the panel is for a new record, so only a fresh ID from
                ' NewID is filled in.
                txtID.Text = NewID(XML_Datos, "ID")
            End If

            paValues.Visible = True
            ' The list panel and group are disabled while the edit panel is shown, so only one
            ' record is edited at a time.
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else 'Limpiar datos
            txtID.Text = vbNullString
            txtNombre.Text = vbNullString
            txtDetalle.Text = vbNullString
            ckOtro.Checked = False
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If

    End Sub

    Private Sub btModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btModificar.Click

        If lvLista.SelectedItems.Count > 0 Then 'si hay algun item seleccionado...
            Item = lvLista.SelectedItems.Item(0)
            If Not Item Is Nothing Then 'por si acaso...
                ' Builds an XPath on the row's ID text, so an ID of 7 gives "*[@ID=7]", the first
                ' child whose ID attribute equals 7.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID={0}]".Replace("{0}", Item.Text))
                Call Alter(True)
            End If
        End If
    End Sub

    Private Sub btSiModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        ' XML_TMP is Nothing only when adding, so a new MARCO element is created from XML_DATA.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        XML_TMP.SetAttribute("ID", txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", txtNombre.Text)
        XML_TMP.SetAttribute("DETALLE", txtDetalle.Text)
        ' Boolean.ToString gives "True" or "False", which is stored upper-cased as "TRUE" or
        ' "FALSE", the form AddItem and Alter read back.
        XML_TMP.SetAttribute("OTRO", UCase(ckOtro.Checked.ToString))
        ' Runs after the panel values are copied into XML_TMP, because it clears those fields.
        Call Alter(False)
        ' For a new record Item is Nothing, so this adds a row.
        Call AddItem(XML_TMP, Item)

        bSaved = False
        bAllSaved = False
        If bNuevo Then
            bNuevo = False
            ' Only new elements are appended; an edited element is already a child of XML_Datos.
            XML_Datos.AppendChild(XML_TMP)
        End If


        ' Both are cleared so the next add or modify starts without a leftover row or element.
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing
        Call Alter(False)
        ' Typing in the panel cleared bSaved, so it is restored only if nothing accepted is still
        ' pending.
        If bAllSaved Then bSaved = True
    End Sub

    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' Answering No drops the changes instead of saving; Yes saves through the same handler
            ' as the save button, including its message.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                bSaved = True
                bAllSaved = True
                Call LoadTotalData()
            Else
                Call btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Call Guardar()
        MessageBox.Show("Datos guardados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Sub Guardar()
        With XML_DATA
            ' The file in the startup folder is reloaded into XML_DATA first, and then only the
            ' MARCOS section is swapped for the edited XML_Datos before writing it back.
            .Load(Application.StartupPath & "\" & "DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
        End With
        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub AssignSub()
        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler txtDetalle.TextChanged, AddressOf Texts_Changed
        AddHandler ckOtro.CheckStateChanged, AddressOf Texts_Changed
    End Sub

    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any edit in the panel after the constructor marks the form unsaved, and the cancel
        ' button then asks for confirmation.
        If Not bInit Then bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click

        If lvLista.SelectedItems.Count > 0 Then 'si hay algun item seleccionado...
            Dim Item_tmp As ListViewItem = lvLista.SelectedItems.Item(0)
            If Not Item_tmp Is Nothing Then 'por si acaso...
                If MessageBox.Show("¿Desea eliminar el registro actual?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The element is found by the same ID XPath as in modify, so the row and its
                    ' XML element are removed together.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID={0}]".Replace("{0}", Item_tmp.Text)))
                    lvLista.Items.Remove(Item_tmp)
                    lvLista.Refresh()
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If

    End Sub

    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        Call btModificar_Click(sender, e)
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        ' XML_TMP is cleared so Alter fills in a new ID instead of showing the last edited record.
        Call Alter(True)
    End Sub

    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Sub Cancelar()

        bSaved = True
        bAllSaved = True
        ' LoadData runs after LoadTotalData so the list is rebuilt from the MARCOS node of
        ' XML_DATA.
        LoadTotalData()
        LoadData()
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts on the clicked column, comparing values as strings.
        Call LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub

    Private Sub LoadIcons()

        btAgregar.Image = LoadImg(eImage.iAdd)
        btBorrar.Image = LoadImg(eImage.iDel)
        btGuardar.Image = LoadImg(eImage.iSave)
        btModificar.Image = LoadImg(eImage.iModify)
        btNoModificar.Image = LoadImg(eImage.iCancel)
        btSiModificar.Image = LoadImg(eImage.iModify)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btPrintList.Image = LoadImg(eImage.iPreview)
        btCerrar.Image = LoadImg(eImage.iClose)

    End Sub

    Private Sub btPrintList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        Call HTML_Listview(lvLista, Text)
    End Sub

    Public Sub ViewList()
        Text = "Listado de Marcos de Circunstancias"
        ' Sets the title first because the print handler passes Text as the list heading; the
        ' handler does not use its sender or event arguments.
        btPrintList_Click(Nothing, Nothing)
    End Sub

    Private Sub frmMantMarcos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Passes bAllSaved so FormDisposing receives whether any accepted changes were left
        ' unsaved.
        Call FormDisposing(Me, bAllSaved, True)
    End Sub

End Class
