' Edits the program for one date inside the shared XML_SCHOOL document. Each date has one CANTICO
' element under CANTICOS for its header fields and any number of PROGRAMA parts under PROGRAMAS,
' keyed by ID together with FECHA. Changing dtFecha runs LoadData, which fills the header and the
' list. Part edits go through the side panel opened by Alter and are written back by
' btSiModificar_Click into XML_TMP and the matching row. Every change stays in memory until
' Guardar writes XML_DATA and XML_SCHOOL to disk, and bInit keeps control filling from raising the
' bSaved and bAllSaved flags.
Imports dormevan.Library
Imports dormevan.Library.modFunction

Public Class frmEscProgImport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        TouchAjust(Me)
        AddSoundEvent(Me)

        ' Handles clauses are wired inside InitializeComponent, so if this assignment changes the
        ' value it raises dtFecha.ValueChanged and runs LoadData before Load runs.
        dtFecha.Value = NearWeekDay(Now, dSchoolDay)

    End Sub

    Private Sub frmEscProgImport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Passes the whole-document flag, so FormDisposing sees whether in-memory changes are
        ' still unsaved when the form goes away.
        FormDisposing(Me, bAllSaved, True)
    End Sub

    ''' <summary>
    ''' XML_Datos is the PROGRAMAS node and XML_Datos_Cant is the CANTICOS node. Both are looked up
    ''' again from XML_SCHOOL in LoadData and btAddProgram_Click.
    ''' </summary>
    Private XML_Datos As Xml.XmlElement
    Private XML_Datos_Cant As Xml.XmlElement
    ''' <summary>
    ''' Holds the PROGRAMA element being edited in the side panel. Nothing means a new part, for
    ''' which Alter generates an ID and btSiModificar_Click creates the element.
    ''' </summary>
    Private XML_TMP As Xml.XmlElement

    ''' <summary>
    ''' bSaved is cleared by any edit and bAllSaved only by changes made to the XML documents. bInit
    ''' is True while controls are being filled so their change events are ignored. bNuevo tells
    ''' btSiModificar_Click to append the edited element.
    ''' </summary>
    Private bSaved As Boolean = True, bAllSaved As Boolean = True, bInit As Boolean = True, bNuevo As Boolean = False
    Private sIdAsp As String = Nothing

    ''' <summary>
    ''' List row for the part being edited. AddItem receives it ByRef, so a Nothing value gets
    ''' replaced by the newly created row.
    ''' </summary>
    Private Item As ListViewItem
    Private ItemD As ListViewItem

    Private Const NODO As String = "PROGRAMAS"
    Private Const NODO_Hijo As String = "PROGRAMA"
    Private Const NODO_Cant As String = "CANTICOS"
    Private Const NODO_Hijo_Cant As String = "CANTICO"

    Private Sub frmEscProgImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        TouchFull(Me)
        paNormal.Enabled = False
        gbNormal.Enabled = False

        LoadData()
        ' Handlers are attached only after the first LoadData, so filling the controls on load
        ' never counts as an edit.
        AssignSub()

        bInit = False

        LoadIcons()

        nudAnnoActual.Value = Now.Year
        nudMesActual.Value = Now.Month

        MoveControl.AsignarEventos(paValues, False)

    End Sub

    ''' <summary>
    ''' Keeps bInit True for the whole fill, so Texts_Changed and the header write-back handlers
    ''' ignore the control changes it makes. Dates match as ToShortDateString text, so a stored
    ''' FECHA must use the same short-date format as the current culture. For example, a FECHA
    ''' written as 05/03/2024 is not found when the culture formats that date as 3/5/2024.
    ''' </summary>
    Private Sub LoadData()

        bInit = True

        lvLista.Items.Clear()
        txtCantico.Text = Nothing
        txtDetalle.Text = Nothing

        XML_Datos_Cant = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Cant)
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO)
        Dim XmlElem As Xml.XmlElement = XML_Datos_Cant.SelectSingleNode("*[@FECHA='" _
        & dtFecha.Value.ToShortDateString & "']")
        If Not XmlElem Is Nothing Then

            txtCantico.Text = XmlElem.GetAttribute("NUMERO")
            txtDetalle.Text = XmlElem.GetAttribute("DETALLE")
            ' REPASO and VISITA hold the text "TRUE" or "FALSE" as written by txtCantico_Leave,
            ' and VB converts that text to Boolean on assignment.
            ckRepaso.Checked = XmlElem.GetAttribute("REPASO")
            ckVisita.Checked = XmlElem.GetAttribute("VISITA")
            ' Elements without ASAMBLEA leave the checkbox with its previous value.
            If XmlElem.GetAttribute("ASAMBLEA") <> Nothing Then
                ckAsamblea.Checked = XmlElem.GetAttribute("ASAMBLEA")
            End If

            gbNormal.Enabled = True
            paNormal.Enabled = True
            ' A date has a single CANTICO header, so adding a program is disabled once it exists.
            ' Deleting it becomes possible instead.
            btAddProgram.Enabled = False
            btDelProgram.Enabled = True

            btGuardar.Enabled = True
            btCancelar.Enabled = True

        Else

            gbNormal.Enabled = False
            paNormal.Enabled = False

            ckRepaso.Checked = False
            ckVisita.Checked = False
            ckAsamblea.Checked = False

            btAddProgram.Enabled = True
            btDelProgram.Enabled = False

            btGuardar.Enabled = False
            btCancelar.Enabled = False

            ' With no CANTICO for the date there is no program to list.
            bInit = False
            Exit Sub

        End If

        ' Lists every PROGRAMA part whose FECHA text equals the selected date.
        For Each XmlElem In XML_Datos.SelectNodes("*[@FECHA='" _
        & dtFecha.Value.ToShortDateString & "']")
            AddItem(XmlElem)
        Next

        LViewColumnAutoSize(lvLista)
        ' Column 6 holds ID_DIS and is hidden by giving it zero width. Alter reads it back from
        ' the row when a new part is added.
        lvLista.Columns(6).Width = 0
        bInit = False

    End Sub

    ''' <summary>
    ''' Subitem order matches column indices 0 to 6, which the rest of the form relies on. With On
    ''' Error Resume Next, a failing lookup skips only that step, so the row keeps whatever was
    ''' already set.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As ListViewItem = Nothing)

        On Error Resume Next

        If Item Is Nothing Then

            ' The row text is the part ID. btModificar_Click and btBorrar_Click use it with the
            ' date as the part key.
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))

            Item.SubItems.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), _
            True))
            Item.SubItems.Add(xmlNodo.GetAttribute("TITULO"))
            Item.SubItems.Add(xmlNodo.GetAttribute("FUENTE"))
            Item.SubItems.Add(LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("CANTIDAD"))
            Item.SubItems.Add(xmlNodo.GetAttribute("ID_DIS"))

        Else

            Item.Text = xmlNodo.GetAttribute("ID")

            Item.SubItems(1).Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), _
            True)
            Item.SubItems(2).Text = xmlNodo.GetAttribute("TITULO")
            Item.SubItems(3).Text = xmlNodo.GetAttribute("FUENTE")
            Item.SubItems(4).Text = LoadSex(xmlNodo.GetAttribute("SEXO_EST"), True)
            Item.SubItems(5).Text = xmlNodo.GetAttribute("CANTIDAD")
            Item.SubItems(6).Text = xmlNodo.GetAttribute("ID_DIS")

        End If

        lvLista.Refresh()

    End Sub

    ''' <summary>
    ''' With bVer True, it fills the panel from XML_TMP, or proposes a new ID when XML_TMP is
    ''' Nothing. It then shows the panel and locks the date and the header. Locking the date keeps
    ''' the FECHA written on confirm equal to the date being listed. With bVer False, it clears the
    ''' panel fields and unlocks the rest of the form.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)

        On Error Resume Next

        If bVer = True Then

            If Not XML_TMP Is Nothing Then

                txtID.Text = XML_TMP.GetAttribute("ID")
                txtDiscurso.Text = dormevan.Library.modFunction.LoadDiscType(XML_TMP.GetAttribute("ID_DIS"), True)
                txtDiscurso.Tag = XML_TMP.GetAttribute("ID_DIS")
                txtTitulo.Text = XML_TMP.GetAttribute("TITULO")
                txtFuente.Text = XML_TMP.GetAttribute("FUENTE")
                txtSexo.Text = dormevan.Library.modFunction.LoadSex(XML_TMP.GetAttribute("SEXO_EST"), True)
                txtSexo.Tag = XML_TMP.GetAttribute("SEXO_EST")
                ' If CANTIDAD is not a valid integer, the error is skipped and nudCantidad keeps
                ' its previous value.
                nudCantidad.Value = CType(XML_TMP.GetAttribute("CANTIDAD"), Integer)

            Else

                ' NewIDMultiple works only over elements in XML_Datos whose FECHA equals the
                ' selected date, so IDs repeat from one date to another.
                txtID.Text = dormevan.Library.modFunction.NewIDMultiple(XML_Datos, "ID", _
                    "FECHA", dtFecha.Value.ToShortDateString)
                ' Takes the sex default from the ID_DIS in hidden column 6 of the row currently
                ' held in Item.
                txtSexo.Tag = dormevan.Library.modFunction.LoadDisSex(Item.SubItems(6).Text)

                txtSexo.Text = dormevan.Library.modFunction.LoadSex(txtSexo.Tag, True)

            End If

            paValues.Visible = True
            paNormal.Enabled = False
            dtFecha.Enabled = False
            btDelProgram.Enabled = False
            gbNormal.Enabled = False

        Else

            txtID.Text = Nothing
            txtDiscurso.Text = Nothing
            txtDiscurso.Tag = Nothing
            txtTitulo.Text = Nothing
            txtFuente.Text = Nothing
            txtSexo.Text = Nothing
            txtSexo.Tag = Nothing
            ' Resets to Minimum rather than zero, because a NumericUpDown rejects values outside
            ' its range.
            nudCantidad.Value = nudCantidad.Minimum

            paNormal.Enabled = True
            dtFecha.Enabled = True
            btDelProgram.Enabled = True
            gbNormal.Enabled = True

            paValues.Visible = False

        End If


    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvLista.SelectedItems.Count > 0 Then

            Item = lvLista.SelectedItems(0)

            If Not Item Is Nothing Then

                ' IDs repeat from one date to another, so the part is found by ID and date
                ' together. For example, row ID 3 selects the element with ID 3 whose FECHA equals
                ' the selected date.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" _
                & Item.Text & " and @FECHA='" & dtFecha.Value.ToShortDateString & "']")

                Alter()

            End If

        End If
    End Sub

    Private Sub AssignSub()

        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtDiscurso.TextChanged, AddressOf Texts_Changed
        AddHandler txtTitulo.TextChanged, AddressOf Texts_Changed
        AddHandler txtFuente.TextChanged, AddressOf Texts_Changed
        AddHandler txtSexo.TextChanged, AddressOf Texts_Changed
        AddHandler nudCantidad.ValueChanged, AddressOf Texts_Changed
        AddHandler ckVisita.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckAsamblea.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckRepaso.CheckedChanged, AddressOf Texts_Changed
        AddHandler txtDetalle.TextChanged, AddressOf Texts_Changed

    End Sub

    ''' <summary>
    ''' Clears only bSaved. bAllSaved stays as it was until a change reaches the XML documents.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bInit = False Then
            bSaved = False
        End If
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 Then

            Dim ItemBorrar As ListViewItem = lvLista.SelectedItems(0)

            If Not ItemBorrar Is Nothing Then

                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    ' The part is removed from the document first and then from the list, and both
                    ' flags are cleared because the document has changed.
                    BorrarPartePrograma(dtFecha.Value.ToShortDateString, ItemBorrar.Text)
                    lvLista.Items.Remove(ItemBorrar)
                    lvLista.Refresh()

                    bSaved = False
                    bAllSaved = False

                End If

            End If

        End If
    End Sub

    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        btModificar_Click(sender, e)
    End Sub

    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click

        ' Setting XML_TMP to Nothing makes Alter generate an ID. bNuevo makes btSiModificar_Click
        ' append the new element to PROGRAMAS.
        bNuevo = True

        XML_TMP = Nothing

        Alter()

    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        LViewOrder(lvLista, e.Column)
    End Sub

    ''' <summary>
    ''' Attributes are copied from the panel before Alter(False) clears it, so this order must stay.
    ''' AddItem then updates the row in Item, or creates one when Item is Nothing. Only a new part
    ''' is appended to XML_Datos, because an edited element is already in the document. Item and
    ''' XML_TMP are reset so the next edit starts clean.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click

        On Error Resume Next

        If XML_TMP Is Nothing Then
            XML_TMP = XML_SCHOOL.CreateElement(NODO_Hijo)
        End If

        XML_TMP.SetAttribute("ID", txtID.Text)
        ' The selected discourse and sex are stored as the ids kept in the Tag properties, not as
        ' the text shown in the boxes.
        XML_TMP.SetAttribute("ID_DIS", txtDiscurso.Tag)
        XML_TMP.SetAttribute("FECHA", dtFecha.Value.ToShortDateString)
        XML_TMP.SetAttribute("TITULO", txtTitulo.Text)
        XML_TMP.SetAttribute("FUENTE", txtFuente.Text)
        XML_TMP.SetAttribute("SEXO_EST", txtSexo.Tag)
        XML_TMP.SetAttribute("CANTIDAD", nudCantidad.Value.ToString)

        Alter(False)

        AddItem(XML_TMP, Item)

        bSaved = False
        bAllSaved = False

        If bNuevo Then

            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)

        End If

        Item = Nothing
        XML_TMP = Nothing

    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        bNuevo = False

        XML_TMP = Nothing
        Item = Nothing

        Alter(False)

        ' Closing the panel without changes restores bSaved only when no document change is
        ' pending.
        If bAllSaved = True Then
            bSaved = True
        End If

    End Sub

    Private Sub LoadIcons()

        btAddProgram.Image = LoadImg(eImage.Add)
        btDelProgram.Image = LoadImg(eImage.Delete)

        btAgregar.Image = LoadImg(eImage.Add)
        btBorrar.Image = LoadImg(eImage.Delete)
        btGuardar.Image = LoadImg(eImage.Guardar)
        btModificar.Image = LoadImg(eImage.Edit)
        btNoModificar.Image = LoadImg(eImage.Cancel)
        btSiModificar.Image = LoadImg(eImage.Edit)
        btCancelar.Image = LoadImg(eImage.Cancel)
        btCerrar.Image = LoadImg(eImage.Salir)
        btAgregarMes.Image = LoadImg(eImage.NuevoMes)

        btImportar.Image = LoadImg(eImage.Abrir)

    End Sub

    ''' <summary>
    ''' Copies the header controls into the existing CANTICO for the selected date. When none
    ''' exists, nothing is written, although both flags are still cleared. Booleans are written
    ''' upper-case as "TRUE" or "FALSE", the same form btAddProgram_Click writes and LoadData reads.
    ''' </summary>
    Private Sub txtCantico_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantico.Leave

        If bInit = True Then Exit Sub

        bSaved = False
        bAllSaved = False

        Dim XmlElem As Xml.XmlElement = XML_Datos_Cant.SelectSingleNode("*[@FECHA='" _
        & dtFecha.Value.ToShortDateString & "']")

        If XmlElem Is Nothing Then Exit Sub

        XmlElem.SetAttribute("FECHA", dtFecha.Value.ToShortDateString)
        XmlElem.SetAttribute("NUMERO", txtCantico.Text)
        XmlElem.SetAttribute("DETALLE", txtDetalle.Text)
        XmlElem.SetAttribute("REPASO", ckRepaso.Checked.ToString.ToUpper)
        XmlElem.SetAttribute("VISITA", ckVisita.Checked.ToString.ToUpper)
        XmlElem.SetAttribute("ASAMBLEA", ckAsamblea.Checked.ToString.ToUpper)

    End Sub

    Private Sub txtCantico_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantico.LostFocus

    End Sub

    ''' <summary>
    ''' Each keystroke in txtDetalle writes the header back straight away. While LoadData fills the
    ''' box, bInit makes txtCantico_Leave return early.
    ''' </summary>
    Private Sub txtDetalle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetalle.TextChanged
        txtCantico_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' Creates an empty CANTICO header for the selected date, or reuses one if it exists, and
    ''' clears the list because the program has no parts yet. Clearing txtDetalle and the checkboxes
    ''' may run txtCantico_Leave, which returns early until the header element exists.
    ''' </summary>
    Private Sub btAddProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddProgram.Click

        bSaved = False
        bAllSaved = False

        paNormal.Enabled = True
        gbNormal.Enabled = True
        btAddProgram.Enabled = False
        btDelProgram.Enabled = True

        btGuardar.Enabled = True
        btCancelar.Enabled = True

        txtCantico.Text = Nothing
        txtDetalle.Text = Nothing
        ckVisita.Checked = False
        ckAsamblea.Checked = False
        ckRepaso.Checked = False

        lvLista.Items.Clear()

        XML_Datos_Cant = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Cant)

        Dim XmlElem As Xml.XmlElement = XML_Datos_Cant.SelectSingleNode("*[@FECHA='" _
        & dtFecha.Value.ToShortDateString & "']")

        If Not XmlElem Is Nothing Then

            txtCantico.Text = XmlElem.GetAttribute("NUMERO")
            txtDetalle.Text = XmlElem.GetAttribute("DETALLE")

        Else

            ' New headers use the same "FALSE" text for flags that txtCantico_Leave writes, so
            ' LoadData can convert them.
            XmlElem = XML_SCHOOL.CreateElement(NODO_Hijo_Cant)

            XmlElem.SetAttribute("FECHA", dtFecha.Value.ToShortDateString)
            XmlElem.SetAttribute("NUMERO", "")
            XmlElem.SetAttribute("DETALLE", "")
            XmlElem.SetAttribute("REPASO", "FALSE")
            XmlElem.SetAttribute("VISITA", "FALSE")
            XmlElem.SetAttribute("ASAMBLEA", "FALSE")

            XML_Datos_Cant.AppendChild(XmlElem)

        End If

        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO)

    End Sub

    ''' <summary>
    ''' Runs on every date change, including the ones made in code by btAgregarMes_Click and
    ''' lnkFecha_LinkClicked.
    ''' </summary>
    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' With unsaved changes and bSaveOnClose False, the changes are dropped by clearing the flags
    ''' and calling LoadTotalData, the same reload Cancelar uses. Otherwise the user is asked
    ''' whether to save.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click

        If bAllSaved = False Then

            If Not bSaveOnClose Then

                bSaved = True
                bAllSaved = True

                LoadTotalData()

            Else

                ' Any answer other than No leads to saving.
                If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf _
                & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo _
                , MessageBoxIcon.Question) <> DialogResult.No Then
                    btGuardar_Click(sender, e)
                Else
                    bSaved = True
                    bAllSaved = True

                    LoadTotalData()
                End If

            End If

        End If

        Me.Close()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click

        If bSaved = False Then

            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf _
            & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo _
            , MessageBoxIcon.Question) = DialogResult.Yes Then
                Cancelar()
            End If

        Else

            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK _
            , MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Public so it can be called from outside the form. Flags are set before the reload, so the
    ''' control changes made by LoadData leave the form clean.
    ''' </summary>
    Public Sub Cancelar()
        InitWait()
        Wait("Cargando datos del sistema")

        bSaved = True
        bAllSaved = True

        LoadTotalData()
        LoadData()

        CloseWait()

    End Sub

    Private Sub btDelProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelProgram.Click

        If MessageBox.Show("¿Está seguro de que desea eliminar todo el programa?" & vbLf _
        & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo _
        , MessageBoxIcon.Question) = DialogResult.Yes Then

            InitWait()
            Wait("Eliminando todos los registros relacionados al programa")

            ' Removes the header and every part for the date from memory only. Guardar is enabled
            ' so the deletion can be written to disk.
            BorrarPrograma(dtFecha.Value.ToShortDateString)

            bSaved = False
            bAllSaved = False

            btGuardar.Enabled = True

            txtCantico.Text = Nothing
            txtDetalle.Text = Nothing
            ckVisita.Checked = False
            ckAsamblea.Checked = False
            ckRepaso.Checked = False

            lvLista.Items.Clear()

            gbNormal.Enabled = False
            paNormal.Enabled = False
            btAddProgram.Enabled = True
            btDelProgram.Enabled = False

            CloseWait()

        End If

    End Sub

    ''' <summary>
    ''' Removes every CANTICO with the given FECHA, then passes each matching part to
    ''' BorrarPartePrograma with that part's own FECHA and ID.
    ''' </summary>
    Private Sub BorrarPrograma(ByVal Fecha As String)

        Dim XmlElem As Xml.XmlElement

        For Each XmlElem In XML_Datos_Cant.SelectNodes("*[@FECHA='" & Fecha & "']")
            XML_Datos_Cant.RemoveChild(XmlElem)
        Next

        For Each XmlElem In XML_Datos.SelectNodes("*[@FECHA='" & Fecha & "']")
            BorrarPartePrograma(XmlElem.GetAttribute("FECHA"), XmlElem.GetAttribute("ID"))
        Next

    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click

        Guardar()

        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Writes both whole documents to the application folder, replacing the files there, and then
    ''' marks everything saved.
    ''' </summary>
    Public Sub Guardar()

        Dim bImportedData As Boolean
        Dim XML_IMPORT As New Xml.XmlDocument

        bImportedData = False

        Me.Cursor = Cursors.WaitCursor

        XML_DATA.Save(Application.StartupPath & "\DATA.xml")
        XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")

        bSaved = True
        bAllSaved = True

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Does nothing when no discourse is chosen. For a chosen one, its id goes to txtDiscurso.Tag,
    ''' and CANTIDAD and the sex default are taken from that id.
    ''' </summary>
    Private Sub lnkDiscurso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDiscurso.LinkClicked
        Dim _ID As String = dormevan.Library.modFunction.SelectDisType
        If _ID <> Nothing Then
            Dim _IDD As String = dormevan.Library.modFunction.LoadID(_ID)
            txtDiscurso.Text = dormevan.Library.modFunction.LoadText(_ID)
            txtDiscurso.Tag = _IDD
            nudCantidad.Value = CInt(dormevan.Library.modFunction.LoadDisCant(_IDD))
            _IDD = dormevan.Library.modFunction.LoadDisSex(_IDD)
            txtSexo.Text = dormevan.Library.modFunction.LoadSex(_IDD, True)
            txtSexo.Tag = _IDD
        End If
    End Sub

    Private Sub lnkSexo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSexo.LinkClicked
        Dim _ID As String = dormevan.Library.modFunction.SelectSex
        txtSexo.Text = dormevan.Library.modFunction.LoadText(_ID)
        txtSexo.Tag = dormevan.Library.modFunction.LoadID(_ID)
    End Sub


    ''' <summary>
    ''' For each day that TotalDays returns for the chosen year, month and dSchoolDay, it makes sure
    ''' a CANTICO exists. It then makes sure there is one PROGRAMA for each DISCURSOS entry whose
    ''' SIGLAS is not "a". Existing parts are left as they are.
    ''' </summary>
    Private Sub btAgregarMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregarMes.Click

        If MessageBox.Show("Agregar las asignaciones del mes puede provocar inconsistencias" & vbLf _
            & "si ya se ha creado alguna parte previa." & vbLf & "Una vez generadas, revise que los datos estén correctos." & vbLf _
            & vbLf & "¿Desea generar las partes del programa del mes?", Me.Text, MessageBoxButtons.YesNo _
            , MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        InitWait()

        bAllSaved = False
        bSaved = False

        Wait("Agregando las partes del mes elegido")

        lvLista.Items.Clear()

        Dim XmlElem As Xml.XmlElement
        Dim XmlNodo As Xml.XmlElement
        Dim XmlDis As Xml.XmlElement
        Dim XmlDia As Xml.XmlElement = TotalDays(dSchoolDay, nudAnnoActual.Value _
            , nudMesActual.Value)

        Dim i As Integer


        For Each XmlElem In XmlDia.ChildNodes

            ' i restarts for each date and counts every included discourse, even when its part
            ' already exists. With entries A (SIGLAS "a"), B and C, B gets ID 1 and C gets ID 2.
            ' If B already exists, C still gets 2.
            i = 0
            XmlNodo = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" _
                & XmlElem.GetAttribute("DATE") & "']")

            If XmlNodo Is Nothing Then

                XmlNodo = XML_SCHOOL.CreateElement(NODO_Hijo_Cant)

                XmlNodo.SetAttribute("FECHA", XmlElem.GetAttribute("DATE"))
                XmlNodo.SetAttribute("NUMERO", Nothing)
                XmlNodo.SetAttribute("DETALLE", Nothing)
                XmlNodo.SetAttribute("REPASO", "FALSE")
                XmlNodo.SetAttribute("VISITA", "FALSE")
                XmlNodo.SetAttribute("ASAMBLEA", "FALSE")

                XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Cant).AppendChild(XmlNodo)

            End If

            For Each XmlDis In XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS").ChildNodes

                If XmlDis.GetAttribute("SIGLAS") <> "a" Then

                    i += 1

                    XmlNodo = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[@FECHA='" _
                    & XmlElem.GetAttribute("DATE") & "' and @ID_DIS='" _
                    & XmlDis.GetAttribute("ID") & "']")

                    If XmlNodo Is Nothing Then

                        XmlNodo = XML_SCHOOL.CreateElement(NODO_Hijo)

                        XmlNodo.SetAttribute("ID", i.ToString)
                        XmlNodo.SetAttribute("ID_DIS", XmlDis.GetAttribute("ID"))
                        XmlNodo.SetAttribute("FECHA", XmlElem.GetAttribute("DATE"))
                        XmlNodo.SetAttribute("TITULO", "")
                        XmlNodo.SetAttribute("FUENTE", "")
                        XmlNodo.SetAttribute("ID_ESTADO", "")
                        XmlNodo.SetAttribute("SEXO_EST", dormevan.Library.modFunction.LoadDisSex _
                            (XmlDis.GetAttribute("ID")))
                        XmlNodo.SetAttribute("CANTIDAD", XmlDis.GetAttribute("CANTIDAD"))

                        XML_SCHOOL.DocumentElement.SelectSingleNode(NODO).AppendChild(XmlNodo)

                    End If

                End If

            Next

        Next

        ' After the loop, XmlElem holds the last day. Assigning its date runs LoadData through
        ' dtFecha_ValueChanged.
        dtFecha.Value = XmlElem.GetAttribute("DATE")

        CloseWait()

    End Sub


    ''' <summary>
    ''' Works only when the selected date already has a program, since btAddProgram is then
    ''' disabled. CambiarFechaPrograma receives the old date and the chosen date before the picker
    ''' moves to the new date.
    ''' </summary>
    Private Sub lnkFecha_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFecha.LinkClicked

        If btAddProgram.Enabled = False Then

            Dim sDate As String = dormevan.Library.modFunction.SelectDate

            If sDate <> Nothing Then

                bSaved = False
                bAllSaved = False

                Dim _Date As String = dtFecha.Value.ToShortDateString
                dormevan.Library.modFunction.CambiarFechaPrograma(_Date, sDate, False)

                dtFecha.Value = sDate

                LoadData()


            End If

        End If

    End Sub

    Private Sub ckRepaso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRepaso.CheckedChanged
        If Not bInit Then
            txtCantico_Leave(sender, e)
        End If
    End Sub

    Private Sub ckVisita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckVisita.CheckedChanged
        If Not bInit Then
            txtCantico_Leave(sender, e)
        End If
    End Sub

    Private Sub ckAsamblea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAsamblea.CheckedChanged
        If Not bInit Then
            txtCantico_Leave(sender, e)
        End If
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click

        Dim XML_IMPORT As New Xml.XmlDocument
        Dim XmlElem As Xml.XmlElement
        Dim XmlNodo As Xml.XmlElement
        Dim XmlOriginal As Xml.XmlElement
        Dim PartesSup As String = Nothing

        Try

            OpenFileDialog1.Filter = "DORMEVAN Import Files (*.imp)|*.imp"
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
                ' With no resolver, the XmlDocument does not fetch external resources such as DTDs
                ' while loading the chosen file.
                XML_IMPORT.XmlResolver = Nothing
                XML_IMPORT.Load(OpenFileDialog1.FileName)
            Else
                Exit Sub
            End If

            XmlElem = XML_IMPORT.DocumentElement.SelectSingleNode(NODO_Cant)
            ' The confirmation lists the CANTICO dates as they are in the file, before NearWeekDay
            ' moves them to the school day.
            For Each XmlNodo In XmlElem.ChildNodes
                PartesSup &= XmlNodo.GetAttribute("FECHA") & vbLf
            Next

            If MessageBox.Show("¿Desea importar las partes del programa del mes?" & vbLf _
                & "Si la parte ya exise no se importará" & vbLf _
                & vbLf _
                & "Se agregará el programa para las fechas: " & vbLf _
                & PartesSup, Me.Text, MessageBoxButtons.YesNo _
                , MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            InitWait()
            bAllSaved = False
            bSaved = False

            Wait("Agregando las partes del mes elegido")

            XmlElem = XML_IMPORT.DocumentElement.SelectSingleNode(NODO)
            For Each XmlNodo In XmlElem.ChildNodes
                ' FECHA is moved to the school day first, and the duplicate check uses the ID and
                ' that FECHA. CType to Date parses it with the current culture.
                XmlNodo.SetAttribute("FECHA", dormevan.Library.modFunction.NearWeekDay(CType(XmlNodo.GetAttribute("FECHA"), Date), _
                        dSchoolDay))
                XmlOriginal = XML_Datos.SelectSingleNode("*[@ID='" _
                    & XmlNodo.GetAttribute("ID") & "' and @FECHA='" & XmlNodo.GetAttribute("FECHA") & "' ]")
                ' Lets the window repaint during long imports.
                Application.DoEvents()
                If XmlOriginal Is Nothing Then
                    ' ImportNode makes a deep copy owned by XML_SCHOOL. A node from XML_IMPORT
                    ' cannot be appended to another document directly.
                    XML_Datos.AppendChild(XML_SCHOOL.ImportNode(XmlNodo, True))
                End If
            Next

            XmlElem = XML_IMPORT.DocumentElement.SelectSingleNode(NODO_Cant)
            For Each XmlNodo In XmlElem.ChildNodes
                XmlNodo.SetAttribute("FECHA", dormevan.Library.modFunction.NearWeekDay(CType(XmlNodo.GetAttribute("FECHA"), Date), _
                        dSchoolDay))
                ' A header is imported only when the target has no CANTICO for that moved date, so
                ' existing headers are kept.
                XmlOriginal = XML_Datos_Cant.SelectSingleNode("*[@FECHA='" & XmlNodo.GetAttribute("FECHA") & "' ]")
                If XmlOriginal Is Nothing Then
                    XML_Datos_Cant.AppendChild(XML_SCHOOL.ImportNode(XmlNodo, True))
                End If
            Next
            CloseWait()
            ' Reloads the view for the selected date so imported parts for that date appear in the
            ' list.
            LoadData()

        Catch ex As Exception
            ' Any failure in loading, parsing or date conversion ends the import with its message,
            ' and elements already appended stay in memory.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
