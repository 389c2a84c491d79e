' Shows and edits the notes kept as NOTA elements under a NOTAS element of the shared XML_DATA
' document, with each note's text and "remember" flag held as attributes. Load finds or creates
' that NOTAS element and fills the list through AddItem. Modify and Add point XML_TMP at a note,
' or at none for a new one, and open the edit panel through Alter. Confirming writes the fields
' back into XML_TMP, refreshes the row and appends new notes. bSaved and bAllSaved track unsaved
' edits, while bInit and bAdding mute change handlers during programmatic updates, and Guardar
' writes the NOTAS element back to DATA.xml.
Imports melteLix
Public Class frmNotas
    ''' <summary>
    ''' When True, the list is filled only with notes whose RECORDAR attribute is 'TRUE'.
    ''' </summary>
    Private bSoloRecordar As Boolean = False
    ''' <summary>
    ''' The NOTAS element; every add, edit, delete and check toggle changes it in memory until
    ''' Guardar writes it to disk.
    ''' </summary>
    Private XML_Datos As Xml.XmlElement
    ''' <summary>
    ''' Note open in the edit panel; Nothing while adding, so Alter generates a new ID and
    ''' btSiModificar creates the element.
    ''' </summary>
    Private XML_TMP As Xml.XmlElement

    ''' <summary>
    ''' bSaved drops on any edit-field change, and bAllSaved drops when the in-memory notes differ
    ''' from the file; bAllSaved is handed to FormDisposing on dispose.
    ''' </summary>
    Private bSaved As Boolean = True
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' True while the list is filled or sorted, so Texts_Changed and lvLista_ItemCheck ignore the
    ''' programmatic changes.
    ''' </summary>
    Private bInit As Boolean = True
    ''' <summary>
    ''' Set by Add so that confirming appends XML_TMP to XML_Datos instead of only updating it.
    ''' </summary>
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' Row being edited; stays Nothing for a new note, so AddItem creates the row.
    ''' </summary>
    Private Item As ListViewItem

    ''' <summary>
    ''' NODO_Hijo names both the child elements and the attribute that stores each note's text.
    ''' </summary>
    Private Const NODO As String = "NOTAS"
    Private Const NODO_Hijo As String = "NOTA"
    Public Sub New(Optional ByVal SoloRecordar As Boolean = False)

        ' InitializeComponent must run before TouchAjust and LoadData, which touch the controls;
        ' any error is shown with a "New" prefix and construction ends there.
        On Error GoTo L0

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        bSoloRecordar = SoloRecordar

        Call TouchAjust(Me)
        Call LoadData()

        Exit Sub
L0:
        MsgBox("New" & vbLf & Err.Description)
    End Sub

    ''' <summary>
    ''' Sets up icons, sounds, edit-field change handlers and the edit panel's events; the date
    ''' picker starts at the current time.
    ''' </summary>
    Private Sub LoadData()
        On Error GoTo L0

        LoadIcons()
        Call AddSoundEvent(Me)

        AssignSub()
        Call MoveControl.AsignarEventos(paValues, False)
        dtpFecha.Value = Now

        Exit Sub
L0:
        MsgBox("LoadData" & vbLf & Err.Description)

    End Sub

    Private Sub frmNotas_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Call FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmNotas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call TouchFull(Me)

        Dim sSearch As String = "*"
        ' If the NOTAS element is missing it is created and the file saved at once, then selected
        ' again so XML_Datos refers to the node inside the document.
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        If XML_Datos Is Nothing Then
            XML_DATA.DocumentElement.AppendChild(XML_DATA.CreateElement(NODO))
            XML_DATA.Save(Application.StartupPath & "\DATA.xml")
            XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        End If

        Dim xNode As Xml.XmlElement
        lvLista.BeginUpdate()
        lvLista.Items.Clear()

        ' "*" lists every child note, and the filtered form keeps only those flagged for
        ' reminding.
        If bSoloRecordar Then
            sSearch = "*[@RECORDAR='TRUE']"
        End If

        For Each xNode In XML_Datos.SelectNodes(sSearch)
            Call AddItem(xNode)
        Next
        Call OrderLView()

        lvLista.EndUpdate()
        bInit = False
    End Sub

    ''' <summary>
    ''' Row columns are ID, date, type text, note text and raw type ID. With Item Nothing a row is
    ''' created and handed back through ByRef; otherwise the given row's cells are overwritten. The
    ''' error handler ends the caller's BeginUpdate before reporting.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error GoTo L0

        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("FECHA"))
            Item.SubItems.Add(LoadNoteType(xmlNodo.GetAttribute("ID_TIPO"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute(NODO_Hijo))
            Item.SubItems.Add(xmlNodo.GetAttribute("ID_TIPO"))

            ' RECORDAR is stored as "TRUE" or "FALSE", which CBool turns into the check state.
            If CBool(xmlNodo.GetAttribute("RECORDAR")) Then
                Item.Checked = True
            Else
                Item.Checked = False
            End If
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("FECHA")
            Item.SubItems(2).Text = LoadNoteType(xmlNodo.GetAttribute("ID_TIPO"), True)
            Item.SubItems(3).Text = xmlNodo.GetAttribute(NODO_Hijo)
            Item.SubItems(4).Text = xmlNodo.GetAttribute("ID_TIPO")

            If CBool(xmlNodo.GetAttribute("RECORDAR")) Then
                Item.Checked = True
            Else
                Item.Checked = False
            End If
        End If

        Exit Sub
L0:
        lvLista.EndUpdate()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' bVer True fills the panel from XML_TMP, or gives it a fresh ID from NewID when adding, and
    ''' locks the list panels until the user confirms or cancels; False clears the fields and
    ''' unlocks them.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        If bVer Then
            If XML_TMP Is Nothing = False Then
                txtID.Text = XML_TMP.GetAttribute("ID")
                txtTipo.Text = LoadNoteType(XML_TMP.GetAttribute("ID_TIPO"), True)
                txtTipo.Tag = XML_TMP.GetAttribute("ID_TIPO")
                dtpFecha.Value = CDate(XML_TMP.GetAttribute("FECHA"))
                txtNota.Text = XML_TMP.GetAttribute(NODO_Hijo)
                ckRecordar.Checked = CBool(XML_TMP.GetAttribute("RECORDAR"))
            Else
                txtID.Text = NewID(XML_Datos, "ID")
            End If
            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else
            txtID.Text = Nothing
            txtTipo.Text = Nothing
            txtTipo.Tag = Nothing
            txtNota.Text = Nothing
            dtpFecha.Value = Now
            ckRecordar.Checked = False
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If
    End Sub

    Private Sub btModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems(0)
            If Item Is Nothing = False Then
                ' Finds the XML note whose ID attribute equals the row's first column.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")
                Alter(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the panel's fields into XML_TMP, refreshes or creates the row, and for a new note
    ''' appends the element to XML_Datos.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        If XML_TMP Is Nothing Then
            XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        End If

        XML_TMP.SetAttribute("ID", txtID.Text)
        XML_TMP.SetAttribute("ID_TIPO", txtTipo.Tag)
        ' FECHA is saved as a short date string and read back with CDate in Alter, so both follow
        ' the current culture.
        XML_TMP.SetAttribute("FECHA", dtpFecha.Value.ToShortDateString)
        XML_TMP.SetAttribute(NODO_Hijo, txtNota.Text)
        ' Boolean ToString gives "True", upper-cased to "TRUE" to match the filter in
        ' frmNotas_Load.
        XML_TMP.SetAttribute("RECORDAR", ckRecordar.Checked.ToString.ToUpper)

        Alter(False)

        ' bAdding stops lvLista_ItemCheck from treating AddItem's setting of Checked as a user
        ' click.
        bAdding = True
        lvLista.BeginUpdate()
        Call AddItem(XML_TMP, Item)
        OrderLView()
        lvLista.EndUpdate()
        bAdding = False

        bSaved = False
        bAllSaved = False

        If bNuevo Then
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If

        ' Clearing both references leaves the next Add or Modify starting fresh.
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False
        XML_TMP = Nothing
        Item = Nothing

        Alter(False)

        ' bSaved is restored only when no list-level changes are still pending.
        If bAllSaved = True Then bSaved = True
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If bAllSaved = False Then
            ' Answering No discards changes by reloading the data with LoadTotalData; Yes saves
            ' through btGuardar_Click, which also shows the confirmation.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
                               "¿Desea guardarlos antes de salir?", Me.Text, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                Call LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Call Guardar()

        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub Guardar()
        ' XML_Base is the same object as XML_DATA; reloading from disk means the other sections
        ' written back are the file's own, and only NOTAS is swapped for the in-memory element.
        Dim XML_Base As Xml.XmlDocument = XML_DATA
        XML_Base.Load(Application.StartupPath & "\DATA.xml")
        XML_Base.DocumentElement.ReplaceChild(XML_Datos, XML_Base.DocumentElement.SelectSingleNode(NODO))
        XML_Base.Save(Application.StartupPath & "\DATA.xml")

        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub AssignSub()
        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtTipo.TextChanged, AddressOf Texts_Changed
        AddHandler txtNota.TextChanged, AddressOf Texts_Changed
        AddHandler dtpFecha.ValueChanged, AddressOf Texts_Changed
        AddHandler ckRecordar.CheckedChanged, AddressOf Texts_Changed
    End Sub

    ''' <summary>
    ''' Shared by all edit fields; changes made while bInit is True are not counted as edits.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bInit = False Then bSaved = False
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem = lvLista.SelectedItems(0)
            If Item Is Nothing = False Then
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' XML node and list row are removed together so the list stays in step with
                    ' XML_Datos.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]"))
                    lvLista.Items.Remove(Item)
                    lvLista.Refresh()

                    bAllSaved = False
                End If
            End If
        End If
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        ' XML_TMP is cleared so Alter generates a new ID instead of showing an old note.
        bNuevo = True
        XML_TMP = Nothing

        Alter(True)
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If bAllSaved = False Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & _
                               "Esto hará que se carguen nuevamente.", Me.Text, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Drops all pending changes: LoadTotalData reloads the data, then frmNotas_Load runs again
    ''' with bInit set to re-select NOTAS and rebuild the list.
    ''' </summary>
    Public Sub Cancelar()
        bSaved = True
        bAllSaved = True
        Call LoadTotalData()
        bInit = True
        Call frmNotas_Load(Me, Nothing)
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Column 1 is sorted as dates and the others as text; bInit stays True while sorting so
        ' check events are ignored.
        bInit = True

        If e.Column = 1 Then
            Call LViewOrder(lvLista, 1, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
        Else
            Call LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
        bInit = False
    End Sub

    Private Sub LoadIcons()
        On Error GoTo L0
        btAgregar.Image = LoadImg(eImage.iAdd)
        btBorrar.Image = LoadImg(eImage.iDel)
        btGuardar.Image = LoadImg(eImage.iSave)
        btModificar.Image = LoadImg(eImage.iModify)
        btNoModificar.Image = LoadImg(eImage.iCancel)
        btSiModificar.Image = LoadImg(eImage.iModify)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btCerrar.Image = LoadImg(eImage.iClose)
        btImprimir.Image = LoadImg(eImage.iPreview)

        Exit Sub
L0:
        MsgBox("LoadIcons" & vbLf & Err.Description)
    End Sub

    Private Sub lnkTipo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTipo.LinkClicked
        Dim sValue As String = SelectNoteType()

        txtTipo.Text = LoadText(sValue)
        txtTipo.Tag = LoadID(sValue)
    End Sub

    ''' <summary>
    ''' Sorts by numeric ID and then by date, both descending, with bInit set so the re-sort raises
    ''' no edit handling.
    ''' </summary>
    Private Sub OrderLView()
        bInit = True
        ' Forzar orden en "ID" y "FECHA"
        Call LViewOrder(lvLista, 0, ListViewColumnSort.TipoCompare.Numero, SortOrder.Descending)
        Call LViewOrder(lvLista, 1, ListViewColumnSort.TipoCompare.Fecha, SortOrder.Descending)
        bInit = False
    End Sub

    ''' <summary>
    ''' ItemCheck fires before Checked changes, so Item.Checked still holds the old state; a checked
    ''' row that is clicked gets NewValue Unchecked and RECORDAR "FALSE", and the reverse gives
    ''' "TRUE".
    ''' </summary>
    Private Sub lvLista_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvLista.ItemCheck
        If bInit = False AndAlso bAdding = False Then
            lvLista.BeginUpdate()
            Dim Item As ListViewItem = lvLista.Items(e.Index)
            Dim xNode As Xml.XmlElement = XML_Datos.SelectSingleNode("*[@ID='" & Item.Text & "']")

            If Item.Checked = True Then
                e.NewValue = CheckState.Unchecked
                xNode.SetAttribute("RECORDAR", "FALSE")
            Else
                e.NewValue = CheckState.Checked
                xNode.SetAttribute("RECORDAR", "TRUE")
            End If

            bSaved = False
            bAllSaved = False
            lvLista.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' True only around AddItem in btSiModificar_Click.
    ''' </summary>
    Dim bAdding As Boolean = False
    ''' <summary>
    ''' Last mouse position, so repeated MouseMove events at the same point do not reset the
    ''' tooltip.
    ''' </summary>
    Private X, Y As Integer
    Private Sub lvLista_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLista.MouseMove
        If X <> e.X OrElse Y <> e.Y Then
            X = e.X
            Y = e.Y

            Dim Item As ListViewItem = lvLista.GetItemAt(e.X, e.Y)
            If Item Is Nothing Then
                ToolTip.SetToolTip(lvLista, Nothing)
            Else
                ' The tooltip shows the note text from column 3, passed to SeparateText with a
                ' width of 50 and a four-space indent.
                Dim sDetail As String = "Nota:" & vbLf & SeparateText(Item.SubItems(3).Text, 50, "    ")
                ToolTip.SetToolTip(lvLista, sDetail)
            End If
        End If
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' HTML_Listview is called only when the list has rows.
        If lvLista.Items.Count > 0 Then
            Call HTML_Listview(lvLista, Me.Text)
        End If
    End Sub
End Class
