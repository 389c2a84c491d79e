''' <summary>
''' Maintains the GRUPOS section of the shared XML_DATA document through a list view and an edit
''' panel. LoadData binds XML_Datos to the GRUPOS element and fills lvLista from its children.
''' Agregar and Modificar open the panel through Alter, keeping the node being edited in XML_TMP and
''' its list row in Item; SiModificar writes the text boxes back into both. Edits change only the
''' in-memory tree until Guardar writes DATA.xml, while Cancelar calls LoadTotalData and refills the
''' list. bAllSaved records committed but unsaved edits and drives the prompts on close and cancel.
''' </summary>
Public Class frmMantGrupo
    'Variables de acceso del objeto
    Private XML_Datos As System.Xml.XmlElement
    ''' <summary>
    ''' Nothing means the panel is adding a record: Alter then proposes a new ID and
    ''' btSiModificar_Click creates the element.
    ''' </summary>
    Private XML_TMP As System.Xml.XmlElement 'Objeto temporal
    ''' <summary>
    ''' bSaved turns false on any text edit or commit, while bAllSaved turns false only when an edit
    ''' is committed or a row is deleted.
    ''' </summary>
    Private bSaved As Boolean = True
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' Keeps Texts_Changed from marking edits until the Load handler has finished.
    ''' </summary>
    Private bInit As Boolean = True
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' The list row paired with XML_TMP; it stays Nothing during an add, so AddItem creates a new
    ''' row.
    ''' </summary>
    Private Item As ListViewItem
    Private Const NODO As String = "GRUPOS"
    Private Const NODO_Hijo As String = "GRUPO"

    Public Sub New()
        InitializeComponent()
        TouchAjust(Me)
    End Sub

    Private Sub frmMantGrupo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bAllSaved, True)
    End Sub
    Private Sub frmMantGrupo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        LoadIcons()
        AddSoundEvent(Me)
        AssignSub()
        ' Cleared only after AssignSub has hooked the text boxes, so Texts_Changed ignores any
        ' change made while the form loads.
        bInit = False
        dormevan.Library.MoveControl.AsignarEventos(Me.paValues, False)
    End Sub

    'Carga de database
    Private Sub LoadData()
        ' XML_Datos is the live element inside XML_DATA, so later SetAttribute, AppendChild and
        ' RemoveChild calls change that document directly.
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        lvLista.Items.Clear()

        For Each Objeto As System.Xml.XmlElement In XML_Datos.ChildNodes
            'Carga de info
            AddItem(Objeto)
        Next
    End Sub

    ''' <summary>
    ''' Without a row it appends one whose columns are ID, NOMBRE and SUPER; with a row it
    ''' overwrites those three texts in place. Being ByRef, a newly created row is handed back to
    ''' the caller.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("SUPER"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("SUPER")
        End If
    End Sub

    ''' <summary>
    ''' True opens the edit panel and disables the list area, filling the boxes from XML_TMP or,
    ''' when it is Nothing, only the ID from NewID; False clears the boxes and restores the list.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        If bVer Then
            If Not XML_TMP Is Nothing Then
                txtID.Text = XML_TMP.GetAttribute("ID")
                txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                txtSuper.Text = XML_TMP.GetAttribute("SUPER")
            Else
                txtID.Text = NewID(XML_Datos, "ID")
            End If

            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else
            txtID.Text = Nothing
            txtNombre.Text = Nothing
            txtSuper.Text = Nothing
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If

    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        'Modificación de registro
        Dim n As Integer = lvLista.SelectedItems.Count

        If n > 0 Then
            Item = lvLista.SelectedItems.Item(0)
            If Not Item Is Nothing Then
                ' The row text goes into the XPath unquoted, so it is compared as a number: row
                ' text 7 builds *[@ID=7] and matches the child whose ID attribute is 7.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")

                Alter()
            End If
        End If
    End Sub

    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        ' The element is created from XML_DATA so that it can later be appended under XML_Datos.
        If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement(NODO_Hijo)

        XML_TMP.SetAttribute("ID", txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", txtNombre.Text)
        XML_TMP.SetAttribute("SUPER", txtSuper.Text)

        Alter(False)

        AddItem(XML_TMP, Item) 'Agrega a la lista 

        bSaved = False
        bAllSaved = False

        ' Only added nodes are appended, because a modified node already sits in XML_Datos and was
        ' changed in place by the SetAttribute calls.
        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP) 'Respalda el nuevo nodo al XML
        End If

        Item = Nothing
        XML_TMP = Nothing
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing
        Alter(False)
        ' bSaved goes back to true only when no committed change is pending.
        If bAllSaved Then bSaved = True
    End Sub
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' No resets both flags and calls LoadTotalData before closing; Yes saves through
            ' btGuardar_Click, which also shows its confirmation.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
                "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Public Sub Guardar()
        With XML_DATA
            ' Load rebuilds the document from disk, but XML_Datos still belongs to this document,
            ' so it can replace the freshly loaded GRUPOS node while the other sections are saved
            ' as read.
            .Load(Application.StartupPath & "\DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
        End With
        bSaved = True : bAllSaved = True
    End Sub

    Private Sub AssignSub()
        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler txtSuper.TextChanged, AddressOf Texts_Changed
    End Sub
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bInit Then
            bSaved = False
        End If
    End Sub
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim n As Integer = lvLista.SelectedItems.Count

        If n > 0 Then
            ' This local Item hides the field, so a delete leaves the edit state untouched.
            Dim Item As ListViewItem = lvLista.SelectedItems.Item(0)
            If Not Item Is Nothing Then
                'Pregunta
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Uses the same unquoted ID lookup as btModificar_Click. Only bAllSaved is
                    ' cleared, so the close prompt will appear.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]"))
                    lvLista.Items.Remove(Item)
                    lvLista.Refresh()
                    bAllSaved = False
                End If
            End If
        End If
    End Sub
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        ' Tells btSiModificar_Click to append the node it creates.
        bNuevo = True 'Esta opción hará que se active el modo nuevo
        XML_TMP = Nothing 'Libera la vatiable temporal
        Alter()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Public Sub Cancelar()
        bSaved = True : bAllSaved = True
        ' LoadData must follow LoadTotalData so that XML_Datos is bound again and the list is
        ' rebuilt from it.
        LoadTotalData()
        LoadData()
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Each column is compared as text, so numeric IDs sort by character: 10 comes before 9.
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
