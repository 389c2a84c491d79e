' Maintains a list of categories and, for the selected category, the ID_DIS entries linked to it.
' Both are kept as XML elements inside the shared XML_DATA document: category rows come from the
' CATEGORIAS section, and link rows come from DISXCATS, matched by ID_CAT against the category ID
' held in sIdCat. Add or modify opens an editing panel through Alter or AlterD, which locks the
' rest of the form. Accept writes the attributes into the pending element and refreshes its list
' row; cancel drops the element. Edits stay in memory, tracked by bAllSaved, until Guardar writes
' both sections to DATA.xml or cancelar reloads them.
Option Explicit On
Imports System
Public Class frmMantCateg
    Inherits System.Windows.Forms.Form
#Region "Vars"
    ''' <summary>
    ''' The DISXCATS section element; each child links one category (ID_CAT) to one ID_DIS value.
    ''' </summary>
    Dim XML_Datos_Cat As System.Xml.XmlElement
    ''' <summary>
    ''' Link element being edited in the detail panel; Nothing means accepting it will create a new
    ''' DISXCAT element.
    ''' </summary>
    Dim XML_TMP_Cat As System.Xml.XmlElement
    Dim sIdCat As String = Nothing
    Dim XML_Datos As System.Xml.XmlElement
    Dim XML_TMP As System.Xml.XmlElement
    ''' <summary>
    ''' bSaved tracks the current edit, while bAllSaved stays False from any accepted change until a
    ''' save or reload. Closing and cancelling check only bAllSaved.
    ''' </summary>
    Dim bSaved As Boolean = True
    Dim bAllSaved As Boolean = True
    ''' <summary>
    ''' Stays True until loading finishes, so Texts_Changed ignores change events raised while the
    ''' form is being filled.
    ''' </summary>
    Dim bInit As Boolean = True
    ''' <summary>
    ''' Shared by the category and the link editors: it decides whether the accepted element is
    ''' appended to its section or was already in the tree.
    ''' </summary>
    Dim bNuevo As Boolean = False
    ''' <summary>
    ''' Category row being edited; Nothing while adding, so AddItem creates a new row.
    ''' </summary>
    Dim Item As ListViewItem
    Dim ItemD As ListViewItem
    Const NODO As String = "CATEGORIAS"
    Const NODO_Hijo As String = "CATEGORIA"
    Const NODO_Cat As String = "DISXCATS"
    Const NODO_Hijo_Cat As String = "DISXCAT"
#End Region

    Public Sub New()
        InitializeComponent()
        TouchAjust(Me)
    End Sub

    Private Sub frmMantCateg_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        dormevan.Library.FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmMantCateg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadData must run before the handlers are attached, and bInit is cleared only after
        ' setup.
        LoadData()
        LoadIcons()
        Call Library.AddSoundEvent(Me)
        Call AssignSub()
        bInit = False
        dormevan.Library.MoveControl.AsignarEventos(paValues, False)
        dormevan.Library.MoveControl.AsignarEventos(paDetalle, False)
    End Sub
    Private Sub LoadData()
        ' Both fields point at live nodes of XML_DATA, so attribute changes and removals made
        ' through them change the in-memory document directly.
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Cat = XML_DATA.DocumentElement.SelectSingleNode(NODO_Cat)
        lvLista.Items.Clear()
        For Each xnodo As System.Xml.XmlElement In XML_Datos.ChildNodes
            Me.AddItem(xnodo)
        Next
    End Sub
    ''' <summary>
    ''' With no row given, a new row is appended. Because Item is ByRef, the caller's variable
    ''' receives that new row. With a row given, its four columns are overwritten in place.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("DETALLE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("MESES"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("DETALLE")
            Item.SubItems(3).Text = xmlNodo.GetAttribute("MESES")
        End If
    End Sub
    ''' <summary>
    ''' True opens the category panel, filled from XML_TMP or, when adding, with an ID from NewID.
    ''' False clears the fields, resets months to 1 and unlocks the list area.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        If bVer Then
            If Not XML_TMP Is Nothing Then
                Me.txtID.Text = XML_TMP.GetAttribute("ID")
                Me.txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                ' The MESES attribute string is converted implicitly to the up-down's numeric
                ' value.
                Me.nudMeses.Value = XML_TMP.GetAttribute("MESES")
                Me.txtDetalle.Text = XML_TMP.GetAttribute("DETALLE")
            Else
                Me.txtID.Text = NewID(XML_Datos, "ID")
            End If
            Me.paValues.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
        Else
            Me.txtID.Text = Nothing
            Me.txtNombre.Text = Nothing
            Me.nudMeses.Value = 1
            Me.txtDetalle.Text = Nothing
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paValues.Visible = False
        End If
    End Sub
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems(0)
            If Not Item Is Nothing Then
                ' The selected row's text is its ID, used as an unquoted XPath value. The result
                ' is the element that the save handler will edit in place.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")
                Me.Alter(True)
            End If
        End If
    End Sub
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        ' Only a new category lacks an element, so one is created here. An edited category's
        ' element is already in XML_Datos.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        XML_TMP.SetAttribute("ID", Me.txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", Me.txtNombre.Text)
        XML_TMP.SetAttribute("DETALLE", Me.txtDetalle.Text)
        XML_TMP.SetAttribute("MESES", Me.nudMeses.Value.ToString)
        ' The panel is closed before the row is refreshed. The refreshed row is the selected one
        ' for edits or, with Item Nothing, a newly added one.
        Me.Alter(False)
        AddItem(XML_TMP, Item)
        If bNuevo Then
            bNuevo = False
            ' Only a new element is appended; an edited one already sits in the section.
            XML_Datos.AppendChild(XML_TMP)
        End If
        bSaved = False
        bAllSaved = False
        ' Clearing both references ensures the next Add or Modify starts fresh.
        Item = Nothing
        XML_TMP = Nothing
    End Sub
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing
        Me.Alter(False)
        ' Discarding restores bSaved only if no earlier accepted change is still pending.
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' No discards in-memory edits through LoadTotalData before closing. Yes saves through
            ' the save button handler, which also shows its confirmation.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                Call LoadTotalData()
            Else : btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        Call MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub
    Sub Guardar()
        With XML_DATA
            ' The file is reloaded first so that only the two sections edited here are replaced.
            ' All other sections are written back as they are on disk.
            Call .Load(Application.StartupPath & "\DATA.xml")
            ' XML_Datos belongs to the same XmlDocument, so it can replace the freshly loaded
            ' CATEGORIAS node directly.
            Call .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            Call .DocumentElement.ReplaceChild(XML_Datos_Cat, .DocumentElement.SelectSingleNode(NODO_Cat))
            Call .Save(Application.StartupPath & "\DATA.xml")
            bSaved = True
            bAllSaved = True
        End With
    End Sub
    Private Sub AssignSub()
        AddHandler Me.txtID.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtDetalle.TextChanged, AddressOf Texts_Changed
        AddHandler Me.nudMeses.ValueChanged, AddressOf Texts_Changed
        AddHandler Me.txtTipDisc.TextChanged, AddressOf Texts_Changed
    End Sub
    ''' <summary>
    ''' Shared by every field in both panels; any edit after loading marks the current edit unsaved.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then
            bSaved = False
        End If
    End Sub
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Me.lvLista.BeginUpdate()
        If Me.lvLista.SelectedItems.Count > 0 Then
            Dim LV As ListViewItem = Me.lvLista.SelectedItems(0)
            If Not LV Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual junto con todos los registros relacionados?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Every link with this category's ID_CAT is removed before the category
                    ' itself, so no DISXCAT entries are left pointing to a deleted ID.
                    Dim xnodes As System.Collections.IEnumerable = XML_Datos_Cat.SelectNodes("*[@ID_CAT=" & LV.Text & "]")
                    Dim xnodo As System.Xml.XmlElement
                    For Each xnodo In xnodes
                        XML_Datos_Cat.RemoveChild(xnodo)
                    Next
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & LV.Text & "]"))
                    ' The update is wrapped in BeginUpdate/EndUpdate so the list repaints once.
                    Me.lvLista.Items.Remove(LV)
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If
        Me.lvLista.EndUpdate()
    End Sub
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        Me.Alter(True)
    End Sub
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call cancelar()
            End If
        Else : MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Sub cancelar()
        bSaved = True
        bAllSaved = True
        ' LoadTotalData reloads the data, and LoadData then re-selects both section elements and
        ' refills the list, so the fields no longer point at the discarded nodes.
        Call LoadTotalData()
        LoadData()
    End Sub
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts as text on the clicked column. For example, "10" sorts before "9".
        LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
    Private Sub LoadIcons()
        Me.btGuardar.Image = LoadImg(eImage.iSave)
        Me.btAgregar.Image = LoadImg(eImage.iAdd)
        Me.btAgregarD.Image = LoadImg(eImage.iAdd)
        Me.btBorrar.Image = LoadImg(eImage.iDel)
        Me.btBorrarD.Image = LoadImg(eImage.iDel)
        Me.btModificar.Image = LoadImg(eImage.iModify)
        Me.btModificarD.Image = LoadImg(eImage.iModify)
        Me.btNoModificar.Image = LoadImg(eImage.iCancel)
        Me.btNoModificarD.Image = LoadImg(eImage.iCancel)
        Me.btSiModificar.Image = LoadImg(eImage.iModify)
        Me.btSiModificarD.Image = LoadImg(eImage.iModify)
        Me.btCancelar.Image = LoadImg(eImage.iCancel)
        Me.btCerrar.Image = LoadImg(eImage.iClose)
    End Sub
    Private Sub btModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificarD.Click
        If Me.lvDetalle.SelectedItems.Count > 0 Then
            ItemD = lvDetalle.SelectedItems(0)
            If Not ItemD Is Nothing Then
                ' A link is identified by the pair: the selected category and the row's Tag, which
                ' holds its ID_DIS.
                XML_TMP_Cat = XML_Datos_Cat.SelectSingleNode("*[@ID_CAT=" + sIdCat + " and @ID_DIS=" + ItemD.Tag + "]")
                Me.AlterD(True)
            End If
        End If
    End Sub
    Private Sub btAgregarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregarD.Click
        ' Uses the shared bNuevo flag, so accepting appends a new link under sIdCat.
        bNuevo = True
        ItemD = Nothing
        XML_TMP_Cat = Nothing
        Me.AlterD(True)
    End Sub
    Private Sub btBorrarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrarD.Click
        If Me.lvDetalle.SelectedItems.Count > 0 Then
            Dim LV As ListViewItem = Me.lvDetalle.SelectedItems(0)
            If Not LV Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The link is found by the same ID_CAT/ID_DIS pair as in modify, and removed
                    ' from both the XML and the list.
                    XML_Datos_Cat.RemoveChild(XML_Datos_Cat.SelectSingleNode("*[@ID_CAT=" + sIdCat + " and @ID_DIS=" + LV.Tag + "]"))
                    Me.lvDetalle.Items.Remove(LV)
                    Me.lvDetalle.Refresh()
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If
    End Sub
    Private Sub lvDetalle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDetalle.DoubleClick
        btModificarD_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Works on the ItemD field rather than the Item parameter. Callers must set ItemD to Nothing
    ''' to get a new row; otherwise the existing row is overwritten. The row shows LoadDiscType's
    ''' text, and its Tag keeps the raw ID_DIS.
    ''' </summary>
    Private Sub AddItemD(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        If ItemD Is Nothing Then
            ItemD = lvDetalle.Items.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True))
            ItemD.Tag = xmlNodo.GetAttribute("ID_DIS")
        Else
            ItemD.Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True)
            ItemD.Tag = xmlNodo.GetAttribute("ID_DIS")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Alter for the link panel. When adding, the type field keeps whatever it held until a
    ''' type is picked.
    ''' </summary>
    Private Sub AlterD(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then
            If Not XML_TMP_Cat Is Nothing Then
                Me.txtTipDisc.Text = LoadDiscType(XML_TMP_Cat.GetAttribute("ID_DIS"), True)
                Me.txtTipDisc.Tag = XML_TMP_Cat.GetAttribute("ID_DIS")
            End If
            Me.paDetalle.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
        Else
            Me.txtTipDisc.Text = Nothing
            Me.txtTipDisc.Tag = Nothing
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paDetalle.Visible = False
        End If
    End Sub
    Private Sub lvLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Dim LV As ListViewItem = Me.lvLista.SelectedItems(0)
            If Not LV Is Nothing Then
                sIdCat = Trim(LV.Text)
                lvDetalle.Items.Clear()
                ' Rebuilds the detail list from every link whose ID_CAT equals the selected
                ' category.
                Dim xnodos As System.Collections.IEnumerable = XML_Datos_Cat.SelectNodes("*[@ID_CAT=" & sIdCat & "]")
                Dim xnodo As System.Xml.XmlElement
                For Each xnodo In xnodos
                    ' Reset before each node so AddItemD adds a new row instead of overwriting the
                    ' previous one.
                    ItemD = Nothing
                    Me.AddItemD(xnodo)
                Next
            Else
                sIdCat = Nothing
            End If
        Else
            ' With no selection, the detail list and sIdCat are cleared, so link actions have no
            ' category.
            sIdCat = Nothing
            lvDetalle.Items.Clear()
        End If
    End Sub
    Private Sub lnkTipo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTipo.LinkClicked
        ' The picked value gives the display text through LoadText and the Tag through LoadID. The
        ' save handler writes that Tag as ID_DIS.
        Dim Dispot As String = SelectDisType()
        Me.txtTipDisc.Text = LoadText(Dispot)
        Me.txtTipDisc.Tag = LoadID(Dispot)
    End Sub
    Private Sub btNoModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificarD.Click
        bNuevo = False
        XML_TMP_Cat = Nothing
        ItemD = Nothing
        Call Me.AlterD(False)
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub btSiModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificarD.Click
        On Error Resume Next
        Dim XML_TMP_CatTEST As System.Xml.XmlElement
        ' The duplicate lookup runs for new and edited links; an edited link may keep its own
        ' part type.
        XML_TMP_CatTEST = XML_Datos_Cat.SelectSingleNode("*[@ID_CAT=" & sIdCat & " and @ID_DIS=" & Me.txtTipDisc.Tag & "]")
        ' The Is check lets an edited link keep its own type. For example, when editing the link
        ' with ID_DIS 5, the lookup finds that same element and the save goes ahead; when adding a
        ' second link with ID_DIS 5, the save is rejected.
        If Not XML_TMP_CatTEST Is Nothing AndAlso Not XML_TMP_CatTEST Is XML_TMP_Cat Then
            MessageBox.Show("La categoría ya contiene este discurso", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A new link element is created only when adding. An edited element is updated in place.
        If XML_TMP_Cat Is Nothing Then XML_TMP_Cat = XML_DATA.CreateElement(NODO_Hijo_Cat)
        XML_TMP_Cat.SetAttribute("ID_CAT", sIdCat)
        XML_TMP_Cat.SetAttribute("ID_DIS", Me.txtTipDisc.Tag)
        Me.AlterD(False)
        AddItemD(XML_TMP_Cat, ItemD)
        bSaved = False
        bAllSaved = False
        If bNuevo Then
            bNuevo = False
            XML_Datos_Cat.AppendChild(XML_TMP_Cat)
        End If
        ItemD = Nothing
        XML_TMP_Cat = Nothing
    End Sub

    Private Sub lvLista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
        ' Routing selection changes through the click handler keeps the detail list and sIdCat in
        ' step with keyboard selection and deselection.
        Call lvLista_Click(sender, e)
    End Sub
End Class
