' Edits a list of states kept as child elements of one node in the shared XML document from
' modFunction, with a list view that mirrors those elements. LoadData fills the list, Agregar and
' Modificar open the edit panel through Alter, and btSiModificar copies the panel fields into an
' element and refreshes its row. Edits go straight into the in-memory document until Guardar
' writes it to DATA.xml. The flags bSaved and bAllSaved record pending changes, and closing,
' cancelling and disposal read them.
Imports dormevan.Controls
Public Class frmMantEstado
    Public bResult As Boolean = False
#Region "Variables"
    Private XML_Datos As Xml.XmlElement, _
            XML_TMP As Xml.XmlElement
    ''' <summary>
    ''' bAllSaved turns False on any list change and True after a save or reload. bInit stops
    ''' Texts_Changed from marking edits during Load. bNuevo tells btSiModificar to append the
    ''' element rather than reuse one already in the tree.
    ''' </summary>
    Private bSaved As Boolean = True, bAllSaved As Boolean = True, bInit As Boolean = True, bNuevo As Boolean = False
    ''' <summary>
    ''' The row being edited, or Nothing for a new record; btSiModificar hands it ByRef to AddItem.
    ''' </summary>
    Private Item As ListViewItem
#End Region

#Region "Constantes"
    ''' <summary>
    ''' NODO is the child of the document element that holds every state; NODO_Hijo is the element
    ''' name for each state.
    ''' </summary>
    Private Const NODO As String = "ESTADOS"
    Private Const NODO_Hijo As String = "ESTADO"
#End Region

    Sub New()
        InitializeComponent()
        modFunction.TouchAjust(Me)
    End Sub

#Region "Form"
    Private Sub frmMantEstado_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Gives the unsaved-changes flag to the shared disposal routine.
        modFunction.FormDisposing(Me, bAllSaved, True)
    End Sub
    Private Sub frmMantEstado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()

        LoadIcons()

        AddSoundEvent(Me)

        AssignSub()

        ' bInit is cleared only after the handlers are attached, so loading the form never marks
        ' it as changed.
        bInit = False

        MoveControl.AsignarEventos(Me.paValues, False)
    End Sub
#End Region

#Region "Data"
    Private Sub LoadData()
        ' XML_Datos is the live node inside the shared document, not a copy, so edits and removals
        ' act on that document at once.
        XML_Datos = modFunction.XML_DATA.DocumentElement.SelectSingleNode(NODO)

        lvLista.Items.Clear()

        Dim xmlNodo As Xml.XmlElement
        For Each xmlNodo In XML_Datos.ChildNodes
            AddItem(xmlNodo)
        Next
    End Sub

    ''' <summary>
    ''' With no row it appends one (ID, name, "X" when ASIGNAR is true, a colour cell); with a row
    ''' it rewrites those same four cells in place.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As System.Windows.Forms.ListViewItem = Nothing)
        If Item Is Nothing Then
            'I)Desde Nuevo
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))

            Item.UseItemStyleForSubItems = False
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(IIf(xmlNodo.GetAttribute("ASIGNAR"), "X", ""))

            ' COLOR holds an ARGB integer as text. When it is missing, "-1" is used, which is
            ' 0xFFFFFFFF, an opaque white.
            Dim CustomColor As String = IIf(xmlNodo.GetAttribute("COLOR") = Nothing, "-1", xmlNodo.GetAttribute("COLOR"))
            ' The colour cell has no text, and its fore and back colours are the same, so only the
            ' colour shows.
            Item.SubItems.Add(Nothing, Drawing.Color.FromArgb(CustomColor), Drawing.Color.FromArgb(CustomColor), Item.Font)
        Else
            'II)Modificar
            Item.UseItemStyleForSubItems = False
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = IIf(xmlNodo.GetAttribute("ASIGNAR"), "X", "")
            Dim CustomColor As String = IIf(xmlNodo.GetAttribute("COLOR") = Nothing, "-1", xmlNodo.GetAttribute("COLOR"))
            Item.SubItems(3).BackColor = Drawing.Color.FromArgb(CustomColor)
        End If
    End Sub

    ''' <summary>
    ''' True opens the edit panel filled from XML_TMP, or with a new ID when XML_TMP is Nothing.
    ''' False clears and hides it. On Error Resume Next skips any assignment that throws and goes on
    ''' to the next.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next

        With Me
            If bVer Then
                If Not XML_TMP Is Nothing Then
                    txtID.Text = XML_TMP.GetAttribute("ID")
                    txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                    ckAsignar.Checked = XML_TMP.GetAttribute("ASIGNAR")
                    txtColor.Tag = XML_TMP.GetAttribute("COLOR")
                    txtColor.BackColor = Drawing.Color.FromArgb(XML_TMP.GetAttribute("COLOR"))
                Else
                    txtID.Text = modFunction.NewID(XML_Datos, "ID")
                End If

                ' While the panel is open the list panel and group are disabled, so only one
                ' record is edited at a time.
                .paValues.Visible = True
                .paNormal.Enabled = False
                .gbNormal.Enabled = False
            Else
                .txtID.Text = Nothing
                .txtNombre.Text = Nothing
                .txtColor.BackColor = Drawing.Color.White
                .txtColor.Tag = Nothing
                .ckAsignar.Checked = False
                .paNormal.Enabled = True
                .gbNormal.Enabled = True

                .paValues.Visible = False
            End If
        End With
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems.Item(0)
            If Not Item Is Nothing Then
                ' The XPath compares the ID attribute with the row text, so row "3" gives
                ' "*[@ID=3]". The match is the live element, so later attribute writes change it
                ' directly.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")

                Alter()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For an edit, XML_TMP is already in the tree. For a new record it is created here and
    ''' appended only when bNuevo is set.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        If XML_TMP Is Nothing Then
            XML_TMP = modFunction.XML_DATA.CreateElement(NODO_Hijo)
        End If

        With Me
            XML_TMP.SetAttribute("ID", .txtID.Text)
            XML_TMP.SetAttribute("NOMBRE", .txtNombre.Text)
            ' ASIGNAR is stored as "TRUE" or "FALSE", which AddItem and Alter turn back into
            ' Boolean.
            XML_TMP.SetAttribute("ASIGNAR", UCase(.ckAsignar.Checked.ToString()))
            ' The Tag holds the ARGB integer set by lnkColor, or the COLOR value loaded in Alter.
            XML_TMP.SetAttribute("COLOR", .txtColor.Tag)
        End With

        Alter(False)

        ' With Item as Nothing, AddItem creates a new row; otherwise it refreshes the selected
        ' row.
        Me.AddItem(XML_TMP, Item)

        bSaved = False
        bAllSaved = False

        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If

        ' Both are cleared so the next Agregar or Modificar starts without a stale row or element.
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    ''' <summary>
    ''' Panel values are copied only on confirm, so discarding here leaves the XML untouched. bSaved
    ''' is reset only when no earlier change is still pending.
    ''' </summary>
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing

        Alter(False)

        If bAllSaved Then
            bSaved = True
        End If
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' Answering No calls LoadTotalData and resets the flags before closing; answering Yes
            ' runs the same save as the save button.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & Chr(10) & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                modFunction.LoadTotalData()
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

    ''' <summary>
    ''' Reloads DATA.xml into the shared document, replaces its NODO element with the edited
    ''' XML_Datos, then writes the file back.
    ''' </summary>
    Public Sub Guardar()
        With modFunction.XML_DATA
            .Load(Application.StartupPath & "\DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
        End With

        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub AssignSub()
        AddHandler Me.txtID.TextChanged, AddressOf Texts_Changed
        AddHandler Me.txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler Me.ckAsignar.CheckStateChanged, AddressOf Texts_Changed
    End Sub

    ''' <summary>
    ''' Shared handler for the ID, name and checkbox controls; any change after load marks a pending
    ''' edit.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bInit Then Exit Sub

        bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Dim LvItem As ListViewItem = Me.lvLista.SelectedItems.Item(0)
            If Not LvItem Is Nothing Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Removes the element whose ID matches the selected row, then its row.
                    Me.XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & LvItem.Text & "]"))
                    Me.lvLista.Items.Remove(LvItem)
                    Me.lvLista.Refresh()
                    bAllSaved = False
                    bSaved = False
                End If
            End If
        End If
    End Sub

    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True

        ' XML_TMP set to Nothing makes Alter propose a new ID and makes btSiModificar create a
        ' fresh element.
        XML_TMP = Nothing

        Alter()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & Chr(10) & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the shared data, then LoadData points XML_Datos at the reloaded node and rebuilds
    ''' the list.
    ''' </summary>
    Public Sub Cancelar()
        bAllSaved = True
        bSaved = True

        LoadTotalData()

        LoadData()
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Sorts by the clicked column, comparing values as strings.
        modFunction.LViewOrder(Me.lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
#End Region

#Region "Icons"
    Private Sub LoadIcons()
        btAgregar.Image = modFunction.LoadImg(modFunction.eImage.iAdd)
        btBorrar.Image = modFunction.LoadImg(modFunction.eImage.iDel)
        btGuardar.Image = modFunction.LoadImg(modFunction.eImage.iSave)
        btModificar.Image = modFunction.LoadImg(modFunction.eImage.iModify)
        btNoModificar.Image = modFunction.LoadImg(modFunction.eImage.iCancel)
        btSiModificar.Image = modFunction.LoadImg(modFunction.eImage.iModify)
        btCancelar.Image = modFunction.LoadImg(modFunction.eImage.iCancel)
        btCerrar.Image = modFunction.LoadImg(modFunction.eImage.iClose)
    End Sub
#End Region

    ''' <summary>
    ''' The picked colour is kept as its ARGB integer in the Tag, which btSiModificar writes to
    ''' COLOR.
    ''' </summary>
    Private Sub lnkColor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkColor.LinkClicked
        Dim cFunction As New melteLix.dormevanFunctions
        With Me
            Dim Color As Drawing.Color = cFunction.fShowColorPicker
            .txtColor.Tag = Color.ToArgb
            .txtColor.BackColor = Color
        End With

    End Sub
End Class
