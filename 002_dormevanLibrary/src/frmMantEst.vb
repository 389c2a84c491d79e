' Maintains the student list and each student's allowed speech types, both held as elements of the
' shared XML_DATA document. The constructor loads the data. LoadData fills lvLista through
' AddItem, and selecting a row fills lvDetalle through CargaDiscursos. Edits go through three
' panels opened and closed by Alter, AlterD and AlterA. The fields XML_TMP, XML_TMP_Dis, Item,
' ItemD, bNuevo and sIdEst carry the record being edited from the click that opens a panel to the
' click that confirms it. Confirmed edits change the in-memory elements and clear bSaved and
' bAllSaved, and Guardar later writes DATA.xml.
Imports System.Xml

Public Class frmMantEst
    ''' <summary>
    ''' XML_Datos points at the ESTUDIANTES element and XML_Datos_Dis at the DISXESTS element under
    ''' the XML_DATA root. XML_TMP and XML_TMP_Dis hold the element being edited while a panel is
    ''' open.
    ''' </summary>
    Dim XML_Datos, XML_Datos_Dis, XML_TMP, XML_TMP_Dis As XmlElement
    ''' <summary>
    ''' bSaved reflects the edit currently in progress and is what btCancelar checks. bAllSaved
    ''' reflects any change not yet written and is what btCerrar and the Disposed handler check.
    ''' </summary>
    Dim bSaved As Boolean = True
    Dim bAllSaved As Boolean = True
    ''' <summary>
    ''' bInit stays True until LoadInitData finishes, so change events raised while the controls are
    ''' being filled are ignored. bNuevo tells the confirm handlers to append a new element rather
    ''' than only update an existing one.
    ''' </summary>
    Dim bInit As Boolean = True, bNuevo As Boolean = False
    ''' <summary>
    ''' ID of the student whose assignments are shown and edited. It is set from the selected row in
    ''' CargaDiscursos and from txtID in btSiModificar.
    ''' </summary>
    Dim sIdEst As String = Nothing
    ''' <summary>
    ''' Item is the lvLista row under edit and is passed ByRef to AddItem, where Nothing means a new
    ''' row is created. ItemD plays the same role for lvDetalle.
    ''' </summary>
    Dim Item, ItemD As ListViewItem
    Const NODO As String = "ESTUDIANTES"
    Const NODO_Hijo As String = "ESTUDIANTE"
    Const NODO_Dis As String = "DISXESTS"
    Const NODO_Hijo_Dis As String = "DISXEST"
    ''' <summary>
    ''' bBorrar becomes True after a delete and switches Guardar from merging two sections into the
    ''' file to saving the whole documents.
    ''' </summary>
    Dim bBorrar, bClick As Boolean
    ''' <summary>
    ''' Number of rows that AddItem flagged as having no speech types during the last LoadData;
    ''' btCerrar reads it to decide whether to offer automatic assignment.
    ''' </summary>
    Dim nNoDiscursos As Integer = 0
    ''' <summary>
    ''' Row last under the mouse in lvLista, kept so the tooltip is only reset when the pointer
    ''' moves to a different row.
    ''' </summary>
    Dim lvToolItem As ListViewItem
    ''' <summary>
    ''' The data is loaded here, before the Load event, so the lists are already filled when the
    ''' form is first shown.
    ''' </summary>
    Public Sub New()
        'Inizializza le componenti del form
        InitializeComponent()
        'carga los datos xml que utilizaremos
        LoadInitData()
        TouchAjust(Me)
    End Sub
    Private Sub frmMantEst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
    End Sub
    ''' <summary>
    ''' Order matters in this method. XML_Datos_Dis must exist before any list is built, because the
    ''' later XPath queries run against it. bInit is cleared only at the end, so every change event
    ''' raised during setup is ignored.
    ''' </summary>
    Private Sub LoadInitData()
        InitWait()
        Wait("Creando estructuras de datos")
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Dis = XML_DATA.DocumentElement.SelectSingleNode(NODO_Dis)
        If XML_Datos_Dis Is Nothing Then
            CreateDisStructure()
        End If
        Wait("Cargando parámetros")
        LoadSalas(Me.cboSala, True)
        LoadCategories()
        Wait("cargando datos de los estudiantes")
        LoadData()
        ' If this changes the box's state, CheckedChanged runs VerUltimo and fills the last-speech
        ' columns of the rows already loaded.
        Me.ckUltimos.Checked = True
        ' Handlers are attached after the first load. This keeps the initial filling of the fields
        ' from reaching Texts_Changed.
        AssignSub()
        LoadIcons()
        AddSoundEvent(Me)
        'Aggiunta controllo Spostamento
        MoveControl.AsignarEventos(Me.paValues, False)
        MoveControl.AsignarEventos(Me.paDetalle, False)
        MoveControl.AsignarEventos(Me.paAsignaciones, False)
        bInit = False
        CloseWait()
    End Sub
    Private Sub LoadData(Optional ByVal ID_Cat As String = Nothing)
        Dim xmlNodo As XmlElement

        nNoDiscursos = 0
        Me.lvLista.BeginUpdate()
        Me.lvDetalle.BeginUpdate()
        Me.lvLista.Items.Clear()
        Me.lvDetalle.Items.Clear()
        ' VB compares a string to Nothing as if it were an empty string, so "" also selects all
        ' categories.
        If ID_Cat = Nothing OrElse ID_Cat = "0" Then 'Cargando todas las categorias
            For Each xmlNodo In XML_Datos.ChildNodes
                Me.AddItem(xmlNodo)
            Next
        Else
            For Each xmlNodo In XML_Datos.SelectNodes("*[@ID_CAT='" & ID_Cat & "']")
                Me.AddItem(xmlNodo)
            Next
        End If
        ' The list is ordered on the name column and then on the surname column. Whatever the
        ' second call leaves is the order the user sees.
        Call LViewOrder(Me.lvLista, 1, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        Call LViewOrder(Me.lvLista, 2, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        VerTotal()
        Me.lvLista.EndUpdate()
        Me.lvDetalle.EndUpdate()
    End Sub
    ''' <summary>
    ''' Counts only the rows currently listed, so under a category filter the label shows the
    ''' filtered count.
    ''' </summary>
    Private Sub VerTotal()
        Me.lblTotal.Text = Me.lvLista.Items.Count.ToString & " Registros"
    End Sub
    ''' <summary>
    ''' Creates or refreshes one lvLista row with the item text plus 12 subitems in a fixed order.
    ''' The update branch, VerUltimo (columns 9 and 10) and btSimple (columns 4 to 8) all rely on
    ''' those positions. When Item is Nothing, the new row is handed back through the ByRef
    ''' parameter. With On Error Resume Next, a failing conversion skips that statement and the
    ''' method carries on.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As XmlElement, Optional ByRef Item As ListViewItem = Nothing)
        On Error Resume Next
        Dim TipoDisEst, AO As String
        Dim SpeechDate As Date
        Dim SpeechDateSTR As String
        SpeechDateSTR = Nothing
        AO = Nothing
        ' The last-speech lookup runs only while ckUltimos is checked. Otherwise SpeechDateSTR and
        ' TipoDisEst stay Nothing, and columns 9 and 10 are left empty.
        If Me.ckUltimos.Checked Then
            TipoDisEst = LoadLastSpeech(xmlNodo.GetAttribute("ID"), AO, SpeechDateSTR)
            If SpeechDateSTR <> Nothing Then
                ' The stored text is converted implicitly to a Date. It is then rebuilt as year,
                ' month and day, each passed through NumberSTR with 2 and joined by slashes, so
                ' the column reads year first.
                SpeechDate = SpeechDateSTR
                SpeechDateSTR = NumberSTR(SpeechDate.Year, 2) & "/" & NumberSTR(SpeechDate.Month, 2) & "/" & NumberSTR(SpeechDate.Day, 2)
            End If
        End If
        If Item Is Nothing Then
            'Aggiunge un nuovo studente
            Item = Me.lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("APELLIDOS"))
            Item.SubItems.Add(LoadCategory(xmlNodo.GetAttribute("ID_CAT"), True))
            Item.SubItems.Add(LoadSex(xmlNodo.GetAttribute("SEXO"), True))
            Item.SubItems.Add(LoadGroup(xmlNodo.GetAttribute("ID_GRUPO"), True))
            Item.SubItems.Add(xmlNodo.GetAttribute("TELEFONO"))
            Item.SubItems.Add(xmlNodo.GetAttribute("FECHA_ING"))
            Item.SubItems.Add(xmlNodo.GetAttribute("DETALLE"))
            Item.SubItems.Add(SpeechDateSTR)
            Item.SubItems.Add(TipoDisEst)
            ' ORACION is stored as "TRUE" or "FALSE" by btSiModificar and converted implicitly to
            ' Boolean here; "TRUE" shows an X in column 11.
            If xmlNodo.GetAttribute("ORACION") Then
                Item.SubItems.Add("X")
            Else
                Item.SubItems.Add("")
            End If
            Item.SubItems.Add(AOsConcluidos(xmlNodo.GetAttribute("ID")))
        Else
            ' The update branch overwrites subitems by index, so it expects a row that this method
            ' created with all 13 columns.
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("APELLIDOS")
            Item.SubItems(3).Text = LoadCategory(xmlNodo.GetAttribute("ID_CAT"), True)
            Item.SubItems(4).Text = LoadSex(xmlNodo.GetAttribute("SEXO"), True)
            Item.SubItems(5).Text = LoadGroup(xmlNodo.GetAttribute("ID_GRUPO"), True)
            Item.SubItems(6).Text = xmlNodo.GetAttribute("TELEFONO")
            Item.SubItems(7).Text = xmlNodo.GetAttribute("FECHA_ING")
            Item.SubItems(8).Text = xmlNodo.GetAttribute("DETALLE")
            Item.SubItems(9).Text = SpeechDateSTR
            Item.SubItems(10).Text = TipoDisEst
            If xmlNodo.GetAttribute("ORACION") Then
                Item.SubItems(11).Text = "X"
            Else
                Item.SubItems(11).Text = ""
            End If
            Item.SubItems(12).Text = AOsConcluidos(xmlNodo.GetAttribute("ID"))

        End If
        ' Tag is cleared first so a row that now has speech types loses its warning. A non-Nothing
        ' Tag is the marker that AgregaDiscursosXCategoria, VerSinDiscursos and the lvLista
        ' tooltip look for.
        Item.Tag = Nothing
        ' Students in the category nDisableCategory are never flagged, whatever their assignments.
        If xmlNodo.GetAttribute("ID_CAT") <> nDisableCategory.ToString Then
            ' A student is flagged in red, and counted in nNoDiscursos, when LoadStudentSpeeches
            ' returns Nothing for the student's ID.
            If LoadStudentSpeeches(xmlNodo.GetAttribute("ID")) = Nothing Then
                Item.ForeColor = Color.Red
                Item.Tag = "Este estudiante no tiene ningún tipo de discurso asignado." & vbLf & _
                            "Sin este dato no será posible asignarle una parte" & vbLf & vbLf & _
                            "Proceda a realizar la asignación de tipos de discursos. Gracias"
                nNoDiscursos += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Alter(True) opens paValues, filling it from XML_TMP, or proposes a fresh ID from NewID when
    ''' XML_TMP is Nothing. Alter(False) empties the fields and returns to the list. paNormal and
    ''' gbNormal are disabled while the panel is open, so the shared Item and XML_TMP cannot change
    ''' in mid-edit.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then
            If XML_TMP IsNot Nothing Then
                Me.txtID.Text = XML_TMP.GetAttribute("ID")
                Me.txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                Me.txtApellidos.Text = XML_TMP.GetAttribute("APELLIDOS")
                Me.txtSexo.Text = LoadSex(XML_TMP.GetAttribute("SEXO"), True)
                ' Each Text shows a display value while the matching Tag keeps the raw code.
                ' btSiModificar writes the Tags back, not the Texts.
                Me.txtSexo.Tag = XML_TMP.GetAttribute("SEXO")
                Me.txtCategoria.Text = LoadCategory(XML_TMP.GetAttribute("ID_CAT"), True)
                Me.txtCategoria.Tag = XML_TMP.GetAttribute("ID_CAT")


                Me.txtGrupo.Text = LoadGroup(XML_TMP.GetAttribute("ID_GRUPO"), True)
                Me.txtGrupo.Tag = XML_TMP.GetAttribute("ID_GRUPO")


                Me.txtTelefono.Text = XML_TMP.GetAttribute("TELEFONO")
                ' FECHA_ING was written with ToShortDateString, and CDate parses it back using the
                ' same current culture.
                Me.dtFecha.Value = CDate(XML_TMP.GetAttribute("FECHA_ING"))
                Me.txtDetalle.Text = XML_TMP.GetAttribute("DETALLE")
                Me.ckOracion.Checked = XML_TMP.GetAttribute("ORACION")
            Else
                'Nuovo studente. Assegno il primo ID disponibile
                Me.txtID.Text = NewID(XML_Datos, "ID")
            End If
            Me.paValues.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
        Else
            ' Resetting the date to Today gives the next new student today's date by default.
            Me.txtID.Text = Nothing
            Me.txtNombre.Text = Nothing
            Me.txtApellidos.Text = Nothing
            Me.txtCategoria.Text = Nothing
            Me.txtCategoria.Tag = Nothing

            Me.txtGrupo.Text = Nothing
            Me.txtGrupo.Tag = Nothing

            Me.txtTelefono.Text = Nothing
            Me.dtFecha.Value = Today()
            Me.txtSexo.Text = Nothing
            Me.txtSexo.Tag = Nothing
            Me.txtDetalle.Text = Nothing
            Me.ckOracion.Checked = False

            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paValues.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the grid panel paAsignaciones, locking the main list and buttons while it is
    ''' visible.
    ''' </summary>
    Private Sub AlterA(Optional ByVal bVer As Boolean = True)
        On Error Resume Next
        If bVer Then
            Me.paAsignaciones.Visible = True
            Me.paNormal.Enabled = False
            Me.gbNormal.Enabled = False
        Else
            Me.paAsignaciones.Visible = False
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The student's element is looked up by ID with an unquoted XPath value, which makes the match
    ''' numeric. Item is stored in the shared field so btSiModificar refreshes this same row.
    ''' </summary>
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Item IsNot Nothing Then
                'Trovo il nodo relativo al ID_EST
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]")
                bNuevo = False
                Alter(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' If there are unsaved changes, answering No reloads the original data through Cancelar and
    ''' answering Yes saves. The list is then rebuilt so nNoDiscursos is current. Students without
    ''' speech types get a three-way choice: fill them in automatically and close, close as is, or
    ''' stay open on the first such student.
    ''' </summary>
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Dim sMsg As String
        If bAllSaved = False Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                bSaved = True
                bAllSaved = True
                'Ricarico i dati originali
                Cancelar()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        LoadData(LoadID(Me.cboCategorias.Text)) ' rows and nNoDiscursos as the data now stand

        If nNoDiscursos > 0 Then
            Dim varResp As DialogResult
            sMsg = ""
            ' The wording changes between one student and several.
            If nNoDiscursos = 1 Then
                sMsg = "Existe " & nNoDiscursos.ToString & " estudiante sin tipos de discursos asignados." & vbLf & _
                       "Recuerde que sin esos datos no será posible asignarle ninguna parte."
            Else
                sMsg = "Existen " & nNoDiscursos.ToString & " estudiantes sin tipos de discursos asignados." & vbLf & _
                       "Recuerde que sin esos datos no será posible asignarles ninguna parte."
            End If
            varResp = MessageBox.Show(sMsg & vbLf & vbLf & _
                                    "¿Desea que se agreguen los tipos de discursos asignados a la categoría indicada?" & vbLf & _
                                    "Siempre podrá modificar tal asignación en esta misma ventana" & vbLf & vbLf & _
                                    "Si elige SI = se agregaran automaticamente los tipos discursos" & vbLf & _
                                    "Si elige NO = se cerrará la ventana sin realizar ninguna asignación automática" & vbLf & _
                                    "Si elige Cancelar = no se cerrará la ventana para permitirle realizar los ajustes", _
                                    Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case varResp
                Case DialogResult.Yes
                    ' AgregaDiscursosXCategoria ends by calling Guardar, so the automatic
                    ' assignments are written before the form closes.
                    Call AgregaDiscursosXCategoria()
                Case DialogResult.No
                    'Do nothing
                Case DialogResult.Cancel
                    Call VerSinDiscursos()
                    Exit Sub
            End Select
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' For every row flagged by AddItem, reads the speech types of that student's category and adds
    ''' one assignment per type, then saves. An exception anywhere ends the loop without a message
    ''' and skips the save.
    ''' </summary>
    Private Sub AgregaDiscursosXCategoria()
        Dim miitem As ListViewItem
        Dim idDis As String
        Dim TipoDisc As XmlNodeList
        Dim td As XmlNode
        Try
            For Each miitem In Me.lvLista.Items
                If miitem.Tag <> Nothing Then
                    TipoDisc = LoadCategorySpeeches(LoadStudentCategory(miitem.Text, True))
                    For i As Integer = 0 To TipoDisc.Count - 1
                        td = TipoDisc.Item(i)
                        ' Each category speech node gives the speech type through its ID_DIS
                        ' attribute.
                        idDis = td.Attributes.GetNamedItem("ID_DIS").Value
                        Call AgregaDiscurso(miitem.Text, idDis)
                    Next

                    ' Selecting each processed row leaves the changed students highlighted and
                    ' also raises SelectedIndexChanged, which reloads lvDetalle.
                    miitem.Selected = True
                    miitem.EnsureVisible()
                End If
            Next
            Call Guardar()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reuses the DISXEST element for this student and type if one exists, and otherwise creates
    ''' it. Either way SALA is reset to "0". Per the XML DOM, appending a node that is already a
    ''' child of XML_Datos_Dis moves it to the end, so no duplicate is made.
    ''' </summary>
    Private Sub AgregaDiscurso(ByVal IdEst As String, ByVal IdDis As String)
        Dim EstDis As XmlElement
        Try
            'Controllo che non sia già stata fatta
            EstDis = XML_Datos_Dis.SelectSingleNode("*[@ID_EST='" & IdEst & "' and @ID_DIS='" & IdDis & "']")
            If EstDis Is Nothing Then
                'Non è stata fatta
                XML_TMP_Dis = XML_DATA.CreateElement(NODO_Hijo_Dis)
            Else
                XML_TMP_Dis = EstDis
            End If
            XML_TMP_Dis.SetAttribute("ID_EST", IdEst)
            XML_TMP_Dis.SetAttribute("ID_DIS", IdDis)
            ' ConfiguraAsignaciones reads SALA "0" as every room, marking all room columns.
            XML_TMP_Dis.SetAttribute("SALA", "0") 'No se asigna todavia una sala
            bSaved = False
            bAllSaved = False
            XML_Datos_Dis.AppendChild(XML_TMP_Dis)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Selects only the first flagged row and scrolls to it, then stops.
    ''' </summary>
    Private Sub VerSinDiscursos()
        Dim miitem As ListViewItem
        Try
            For Each miitem In Me.lvLista.Items
                If miitem.Tag <> Nothing Then
                    miitem.Selected = True
                    miitem.EnsureVisible()
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Call Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' In the normal case xml is the same object as XML_DATA. Loading DATA.xml therefore refreshes
    ''' every other section from disk, and the form's own ESTUDIANTES and DISXESTS elements replace
    ''' the reloaded ones before saving. After a delete, both whole documents are saved instead,
    ''' without reloading.
    ''' </summary>
    Sub Guardar() 'Se elemina al node e lo reinserisci
        Dim xml As XmlDocument
        If Not bBorrar Then
            xml = XML_DATA
            'SALVO LO QUE ME INTERESA Y RECARGO EL DATA
            xml.Load(Application.StartupPath & "\DATA.xml")
            xml.DocumentElement.ReplaceChild(XML_Datos, xml.DocumentElement.SelectSingleNode(NODO))
            xml.DocumentElement.ReplaceChild(XML_Datos_Dis, xml.DocumentElement.SelectSingleNode(NODO_Dis))
            xml.Save(Application.StartupPath & "\DATA.xml")
        Else
            XML_DATA.Save(Application.StartupPath & "\DATA.xml")
            XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")
        End If
        ' Both flags are cleared only after the save, so a failing save leaves them showing
        ' pending changes.
        bSaved = True
        bAllSaved = True
    End Sub
    ''' <summary>
    ''' Every editable field of both panels reports its changes to Texts_Changed.
    ''' </summary>
    Private Sub AssignSub() 'Asigna eventi
        'ID
        AddHandler Me.txtID.TextChanged, AddressOf Texts_Changed
        'Nombre
        AddHandler Me.txtNombre.TextChanged, AddressOf Texts_Changed
        'Apellidos
        AddHandler Me.txtApellidos.TextChanged, AddressOf Texts_Changed
        'Sexo
        AddHandler Me.txtSexo.TextChanged, AddressOf Texts_Changed
        'Categoria
        AddHandler Me.txtCategoria.TextChanged, AddressOf Texts_Changed
        'Grupo
        AddHandler Me.txtGrupo.TextChanged, AddressOf Texts_Changed
        'Fecha
        AddHandler Me.dtFecha.ValueChanged, AddressOf Texts_Changed
        'Detalle
        AddHandler Me.txtDetalle.TextChanged, AddressOf Texts_Changed
        'txtTipDis
        AddHandler Me.txtTipDisc.TextChanged, AddressOf Texts_Changed
        'Sala
        AddHandler Me.cboSala.TextChanged, AddressOf Texts_Changed
        'Oracion
        AddHandler Me.ckOracion.CheckedChanged, AddressOf Texts_Changed
    End Sub
    ''' <summary>
    ''' Only bSaved is cleared. Typing in a panel and then cancelling therefore never triggers the
    ''' close prompt, which depends on bAllSaved.
    ''' </summary>
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bInit = False Then bSaved = False
    End Sub
    ''' <summary>
    ''' Each selected student is removed through BorrarEstudiante and from the list. bBorrar is then
    ''' set, and the two fields are re-pointed at XML_DATA, since the elements held before may no
    ''' longer be part of it.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim Item As ListViewItem
        If Me.lvLista.SelectedItems.Count > 0 Then
            'Messaggio di avvertimento. Chiede se effettivamente lo si vuole cancellare
            If MessageBox.Show("¿Desea eliminar el(s) registro(s) actual(es)?" & vbLf & "Nota:" & vbLf & "Es recomendable no tener ninguna otra ventana abierta" & vbLf & "antes de borrar y guardar estas modificaciones.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                InitWait()
                Wait("Borrando datos relacionados al estudiante")
                For Each Item In Me.lvLista.SelectedItems
                    Call BorrarEstudiante(Item.Text)
                    Me.lvLista.Items.Remove(Item)
                    Me.lvLista.Refresh()
                    VerTotal()
                    bSaved = False
                    bAllSaved = False
                Next
                CloseWait()
                ' From now on Guardar saves XML_DATA and XML_SCHOOL as a whole instead of merging
                ' two sections into the file.
                bBorrar = True
                XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO) ' BorrarEstudiante reloads XML_DATA
                XML_Datos_Dis = XML_DATA.DocumentElement.SelectSingleNode(NODO_Dis)
            End If

        End If
    End Sub
    ''' <summary>
    ''' ckEdit decides whether a double click opens the assignment grid or the student panel.
    ''' </summary>
    Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.DoubleClick
        If Me.ckEdit.Checked Then
            btModificarD_Click(sender, e)
        Else
            btModificar_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' With XML_TMP set to Nothing, Alter proposes a new ID and btSiModificar creates the element.
    ''' Item is already Nothing here, because each confirm or cancel clears it, so AddItem adds a
    ''' new row.
    ''' </summary>
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        bNuevo = True
        XML_TMP = Nothing
        Me.lvDetalle.Items.Clear()
        Alter(True)
    End Sub

    ''' <summary>
    ''' Confirmation is asked only when bSaved shows a pending edit. lvDetalle is cleared in both
    ''' cases.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        'Ripristina i dati cancellando ogni modifica
        If bSaved = False Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'Ricarica originale e cancella le modifiche
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.lvDetalle.Items.Clear()
    End Sub
    ''' <summary>
    ''' LoadTotalData runs first. XML_Datos and XML_Datos_Dis are then re-pointed at the reloaded
    ''' document; without that step the form would keep showing and editing the elements it held
    ''' before. LoadData is called with no category, so all students are listed whatever
    ''' cboCategorias shows.
    ''' </summary>
    Public Sub Cancelar()
        bSaved = True
        bAllSaved = True
        'Ricarico i dati originali
        LoadTotalData()
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode(NODO)
        XML_Datos_Dis = XML_DATA.DocumentElement.SelectSingleNode(NODO_Dis)
        LoadData()
    End Sub

    ''' <summary>
    ''' Sorts the list on the clicked column.
    ''' </summary>
    Private Sub lvLista_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        On Error Resume Next
        Me.lvLista.BeginUpdate()
        Call LViewOrder(Me.lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        Me.lvLista.EndUpdate()
    End Sub
    'Modifica o cancella il parametro corrente
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        ' A sex code is required because ConfiguraAsignaciones filters the speech types offered
        ' through SEXO_EST against the student's sex.
        On Error Resume Next
        'Posso effettuare le modifiche
        If Me.txtSexo.Tag Is Nothing Then
            MsgBox("De indicar el sexo del estudiante" & vbLf & _
                   "Esto es indispensable para la asignación de partes", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A new element is created here but joins XML_Datos only further down, when bNuevo is set.
        If XML_TMP Is Nothing Then
            XML_TMP = XML_DATA.CreateElement(NODO_Hijo)
        End If
        ' sIdEst is set so that, for a new student, VerAsignaciones below edits that student's
        ' assignments.
        sIdEst = Me.txtID.Text
        XML_TMP.SetAttribute("ID", Me.txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", Me.txtNombre.Text)
        XML_TMP.SetAttribute("APELLIDOS", Me.txtApellidos.Text)
        XML_TMP.SetAttribute("SEXO", txtSexo.Tag)
        ' The category, group and sex codes come from the Tags filled by the link label pickers,
        ' not from the displayed text.
        XML_TMP.SetAttribute("ID_CAT", txtCategoria.Tag)
        XML_TMP.SetAttribute("ID_GRUPO", txtGrupo.Tag)
        XML_TMP.SetAttribute("TELEFONO", Me.txtTelefono.Text)
        ' Saved as a short date string in the current culture; Alter reads it back with CDate.
        XML_TMP.SetAttribute("FECHA_ING", Me.dtFecha.Value.ToShortDateString)
        XML_TMP.SetAttribute("DETALLE", Me.txtDetalle.Text)
        ' Saved as "TRUE" or "FALSE", which AddItem and Alter convert back to Boolean.
        XML_TMP.SetAttribute("ORACION", Me.ckOracion.Checked.ToString.ToUpper)
        'Modifico e/o aggiungo l'item nella listview
        Alter(False)

        ' When editing, AddItem refreshes the row held in Item. For a new student, Item is
        ' Nothing, so AddItem adds a row and hands it back through the ByRef parameter.
        AddItem(XML_TMP, Item)
        'Segnala che non è stato salvato
        bSaved = False
        bAllSaved = False
        ' An edited element is already in XML_Datos, so only a new one is appended. With ckIngreso
        ' checked, a blank panel opens at once for the next student; otherwise the assignment grid
        ' opens for the one just added.
        If bNuevo Then
            bNuevo = False
            'in ogni caso vuol dire che lo si sta modificando.... all'uscita verrà chiesto se lo si vuole salvare!
            XML_Datos.AppendChild(XML_TMP)
            VerTotal()
            If Me.ckIngreso.Checked Then
                btAgregar_Click(sender, e)
            Else
                VerAsignaciones()
            End If
        End If
        ' Both are cleared so the next panel opening cannot reuse this row or element.
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    ''' <summary>
    ''' The element is untouched because fields are only copied back on confirm. bSaved is restored
    ''' only when nothing else is pending.
    ''' </summary>
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        XML_TMP = Nothing
        Item = Nothing
        bNuevo = False
        'Nasconde il value e mostra la lista
        Alter(False)
        If bAllSaved Then bSaved = True
    End Sub
    ''' <summary>
    ''' Sorts lvDetalle on the clicked column.
    ''' </summary>
    Private Sub lvDetalle_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvDetalle.ColumnClick
        Call LViewOrder(Me.lvDetalle, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
    Private Sub lvLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.Click

    End Sub
    ''' <summary>
    ''' sIdEst follows the first selected student. With no selection, both sIdEst and lvDetalle are
    ''' cleared.
    ''' </summary>
    Private Sub CargaDiscursos()
        Dim Item As ListViewItem
        Dim xnode As XmlElement

        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Item IsNot Nothing Then
                sIdEst = Trim(Item.Text)
                Me.lvDetalle.Items.Clear()
                ' The unquoted ID compares numerically. AddItemD is called without a row, so its
                ' own parameter is Nothing and it appends one row per matching DISXEST.
                For Each xnode In XML_Datos_Dis.SelectNodes("*[@ID_EST=" & sIdEst & "]")
                    ItemD = Nothing
                    AddItemD(xnode)
                Next
            Else
                sIdEst = Nothing
            End If
        Else
            sIdEst = Nothing
            Me.lvDetalle.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' The row text is the speech type's display name, and Tag keeps ID_DIS for btBorrarD. The room
    ''' name is obtained by selecting index SALA in cboSala and reading its text, so SALA "2" gives
    ''' the third entry. This moves cboSala's selection as a side effect, and its TextChanged can
    ''' reach Texts_Changed.
    ''' </summary>
    Private Sub AddItemD(ByVal xmlNodo As XmlElement, Optional ByRef ItemD As ListViewItem = Nothing)
        On Error Resume Next
        If ItemD Is Nothing Then
            ItemD = Me.lvDetalle.Items.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True))
            ItemD.Tag = xmlNodo.GetAttribute("ID_DIS")
            Me.cboSala.SelectedIndex = xmlNodo.GetAttribute("SALA")
            ItemD.SubItems.Add(Me.cboSala.Text)
        Else
            ItemD.Text = LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True)
            ItemD.Tag = xmlNodo.GetAttribute("ID_DIS")
            Me.cboSala.SelectedIndex = xmlNodo.GetAttribute("SALA")
            ItemD.SubItems(1).Text = Me.cboSala.Text
        End If
    End Sub
    ''' <summary>
    ''' AlterD(True) opens paDetalle, filled from XML_TMP_Dis when one is set. With Add it goes
    ''' straight to the speech type picker. AlterD(False) resets the fields and returns to the list.
    ''' </summary>
    Private Sub AlterD(Optional ByVal bVer As Boolean = True, Optional ByVal Add As Boolean = False)
        On Error Resume Next
        If bVer Then
            If XML_TMP_Dis IsNot Nothing Then
                Me.txtTipDisc.Tag = XML_TMP_Dis.GetAttribute("ID_DIS")
                Me.txtTipDisc.Text = LoadDiscType(XML_TMP_Dis.GetAttribute("ID_DIS"), True)
                Me.cboSala.SelectedIndex = XML_TMP_Dis.GetAttribute("SALA")
            End If
            Me.paDetalle.Visible = True
            Me.gbNormal.Enabled = False
            If Add Then
                lnkTipo_LinkClicked(Nothing, Nothing)
            End If
        Else
            Me.txtTipDisc.Text = Nothing
            Me.cboSala.Text = "TODAS"
            Me.paNormal.Enabled = True
            Me.gbNormal.Enabled = True
            Me.paDetalle.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The first query rejects an exact repeat of student, type and room.
    ''' </summary>
    Private Sub btSiModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificarD.Click
        On Error Resume Next
        Dim Estds As XmlElement
        Estds = XML_Datos_Dis.SelectSingleNode("*[@ID_EST='" & sIdEst & "' and @ID_DIS='" & Me.txtTipDisc.Tag & "' and @SALA='" & Me.cboSala.SelectedIndex.ToString.Trim & "']")
        If Estds IsNot Nothing Then
            MessageBox.Show("El estudiante ya puede presentar esta asignación en esa sala", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The second query matches student and type in any room. If the student already has type 5
        ' in room 1 and room 2 is chosen, the existing element is changed to room 2 rather than a
        ' second element being added.
        Estds = XML_Datos_Dis.SelectSingleNode("*[@ID_EST='" & sIdEst & "' and @ID_DIS='" & Me.txtTipDisc.Tag & "']")
        If Estds Is Nothing Then
            'Aggiunge un nuovo discorso
            XML_TMP_Dis = XML_DATA.CreateElement(NODO_Hijo_Dis)
        Else
            XML_TMP_Dis = Estds
        End If
        XML_TMP_Dis.SetAttribute("ID_EST", sIdEst)
        XML_TMP_Dis.SetAttribute("ID_DIS", Me.txtTipDisc.Tag)
        XML_TMP_Dis.SetAttribute("SALA", Me.cboSala.SelectedIndex.ToString.Trim)
        'Nasconde il pannello del dettaglio
        AlterD(False)
        'Segnala che non è stato salvato
        bSaved = False
        bAllSaved = False
        ' bNuevo comes from btAgregarD. If the element already existed, appending only moves it to
        ' the end of DISXESTS.
        If bNuevo Then
            'Pertanto è nuovo
            bNuevo = False
            'Aggiunge il discorso al nodo padre 
            XML_Datos_Dis.AppendChild(XML_TMP_Dis)
        End If
        ' State is cleared, and lvDetalle is rebuilt from the XML rather than patched.
        ItemD = Nothing
        XML_TMP_Dis = Nothing
        CargaDiscursos()
    End Sub

    ''' <summary>
    ''' Discards the panel contents; no element has been changed yet.
    ''' </summary>
    Private Sub btNoModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificarD.Click
        XML_TMP_Dis = Nothing
        ItemD = Nothing
        bNuevo = False
        'Nasconde il value e mostra la lista
        AlterD(False)
        If bAllSaved Then bSaved = True
    End Sub
    ''' <summary>
    ''' A selected student is required because sIdEst comes from the selection.
    ''' </summary>
    Private Sub btAgregarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregarD.Click
        If Me.lvLista.SelectedItems.Count > 0 Then
            bNuevo = True
            ItemD = Nothing
            XML_TMP_Dis = Nothing
            AlterD(True, True)
        End If
    End Sub

    Private Sub lvDetalle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDetalle.DoubleClick
        btModificarD_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The modify button opens the assignment grid, not paDetalle.
    ''' </summary>
    Private Sub btModificarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificarD.Click
        VerAsignaciones()
    End Sub

    ''' <summary>
    ''' Removes the first DISXEST matching the current student and the row's ID_DIS. If the grid
    ''' stored that type once per room, only one of those elements goes.
    ''' </summary>
    Private Sub btBorrarD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrarD.Click
        Dim ItemD As ListViewItem
        If Me.lvDetalle.SelectedItems.Count > 0 Then
            ItemD = Me.lvDetalle.SelectedItems(0)
            If ItemD IsNot Nothing Then
                'Messaggio di avvertimento. Chiede se effettivamente lo si vuole cancellare
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    XML_Datos_Dis.RemoveChild(XML_Datos_Dis.SelectSingleNode("*[@ID_EST=" & sIdEst & " and @ID_DIS=" & ItemD.Tag & "]"))
                    Me.lvDetalle.Items.Remove(ItemD)
                    Me.lvDetalle.Refresh()
                    bSaved = False
                    bAllSaved = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the images of every toolbar and panel button.
    ''' </summary>
    Private Sub LoadIcons()
        Me.btAgregar.Image = LoadImg(eImage.iAdd)
        Me.btAgregarD.Image = LoadImg(eImage.iAdd)
        Me.btBorrar.Image = LoadImg(eImage.iDel)
        Me.btBorrarD.Image = LoadImg(eImage.iDel)
        Me.btGuardar.Image = LoadImg(eImage.iSave)
        Me.btSeguimiento.Image = LoadImg(eImage.iPeople)
        Me.btModificar.Image = LoadImg(eImage.iModify)
        Me.btModificarD.Image = LoadImg(eImage.iModify)
        Me.btAsignOK.Image = LoadImg(eImage.iModify)
        Me.btAsigCancel.Image = LoadImg(eImage.iCancel)

        Me.btNoModificar.Image = LoadImg(eImage.iCancel)
        Me.btNoModificarD.Image = LoadImg(eImage.iCancel)
        Me.btSiModificar.Image = LoadImg(eImage.iModify)
        Me.btSiModificarD.Image = LoadImg(eImage.iModify)
        Me.btCancelar.Image = LoadImg(eImage.iCancel)
        Me.btPrintList.Image = LoadImg(eImage.iPreview)
        Me.btCerrar.Image = LoadImg(eImage.iClose)
    End Sub
    ''' <summary>
    ''' The picker's result is split by LoadText into display text and by LoadID into the stored
    ''' Tag. Focus moves on to the group link only when a choice was made.
    ''' </summary>
    Private Sub lnkCategoria_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCategoria.LinkClicked
        Dim MiID As String
        MiID = SelectCategory()
        Me.txtCategoria.Text = LoadText(MiID)
        Me.txtCategoria.Tag = LoadID(MiID)
        If MiID <> Nothing Then Me.lnkGrupo.Select()
    End Sub
    Private Sub lnkGrupo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGrupo.LinkClicked
        Dim MiID As String
        MiID = SelectGroup()
        Me.txtGrupo.Text = LoadText(MiID)
        Me.txtGrupo.Tag = LoadID(MiID)
    End Sub
    ''' <summary>
    ''' Fills the speech type field; btSiModificarD stores its Tag as ID_DIS.
    ''' </summary>
    Private Sub lnkTipo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTipo.LinkClicked
        Dim MiID As String
        MiID = SelectDisType()
        Me.txtTipDisc.Text = LoadText(MiID)
        Me.txtTipDisc.Tag = LoadID(MiID)
    End Sub

    ''' <summary>
    ''' Focus then moves on to the category link, continuing the keyboard chain that starts in
    ''' txtApellidos.
    ''' </summary>
    Private Sub lnkSexo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSexo.LinkClicked
        Dim MiID As String
        MiID = SelectSex()
        Me.txtSexo.Text = LoadText(MiID)
        Me.txtSexo.Tag = LoadID(MiID)
        If MiID <> Nothing Then Me.lnkCategoria.Select()
    End Sub
    ''' <summary>
    ''' Sends lvLista, as currently filtered and sorted, to HTML_Listview with the form title.
    ''' </summary>
    Private Sub btPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        HTML_Listview(Me.lvLista, Me.Text)
    End Sub
    ''' <summary>
    ''' Prints the list loaded by the constructor without showing the form, then disposes it, which
    ''' raises the Disposed handler.
    ''' </summary>
    Public Sub ViewList()
        Me.Text = "Listado de Estudiantes"
        btPrintList_Click(Nothing, Nothing)
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' "0 - Todas" comes first so its ID "0" makes LoadData list everything. The direct handler
    ''' call returns at once because bInit is still True during LoadInitData.
    ''' </summary>
    Private Sub LoadCategories()
        Dim xnode As XmlElement
        Me.cboCategorias.Items.Clear()
        Me.cboCategorias.Items.Add("0 - Todas")
        For Each xnode In XML_DATA.DocumentElement.SelectNodes("CATEGORIAS/*")
            Me.cboCategorias.Items.Add(xnode.GetAttribute("ID") & " - " & xnode.GetAttribute("NOMBRE"))
        Next
        Me.cboCategorias.SelectedIndex = 0
        Me.cboCategorias_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Item and ItemD are cleared because the rows they point to are about to be rebuilt.
    ''' </summary>
    Private Sub cboCategorias_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategorias.SelectionChangeCommitted
        On Error Resume Next
        Dim sCat As String
        If bInit Then Exit Sub
        sCat = LoadID(Me.cboCategorias.Text).ToUpper()
        Item = Nothing
        ItemD = Nothing
        LoadData(sCat)
    End Sub
    ''' <summary>
    ''' Every selection change reloads the assignment list for the first selected student.
    ''' </summary>
    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
        CargaDiscursos()
    End Sub
    ''' <summary>
    ''' The empty DISXESTS element is saved at once, so it exists in DATA.xml when Guardar later
    ''' reloads the file and replaces that node.
    ''' </summary>
    Private Sub CreateDisStructure()
        Dim dnode As XmlElement

        dnode = XML_DATA.CreateElement(NODO_Dis)
        XML_DATA.DocumentElement.AppendChild(dnode)
        XML_Datos_Dis = XML_DATA.DocumentElement.SelectSingleNode(NODO_Dis)
        'Salva il documento
        XML_DATA.Save(Application.StartupPath & "\DATA.xml")
        bSaved = False

    End Sub
    ''' <summary>
    ''' Clears columns 9 and 10 on every row and, while ckUltimos is checked, refills them with the
    ''' same date formatting AddItem uses.
    ''' </summary>
    Private Sub VerUltimo()
        Dim Item As ListViewItem
        Dim TipoDisEst, SpeechDateSTR As String
        Dim SpeechDate As Date
        Me.lvDetalle.BeginUpdate()

        For Each Item In Me.lvLista.Items
            Item.SubItems(9).Text = Nothing
            Item.SubItems(10).Text = Nothing
            If Me.ckUltimos.Checked Then
                ' Nothing is passed for the AO output, which is not needed here.
                TipoDisEst = LoadLastSpeech(Item.Text, Nothing, SpeechDateSTR)
                If SpeechDateSTR <> Nothing Then
                    SpeechDate = SpeechDateSTR
                    SpeechDateSTR = NumberSTR(SpeechDate.Year, 2) & "/" & NumberSTR(SpeechDate.Month, 2) & "/" & NumberSTR(SpeechDate.Day, 2)
                End If

                Item.SubItems(9).Text = SpeechDateSTR
                Item.SubItems(10).Text = TipoDisEst
            End If
        Next
        Me.lvDetalle.EndUpdate()
    End Sub
    Private Sub ckUltimos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckUltimos.CheckedChanged
        VerUltimo()
    End Sub
    ''' <summary>
    ''' Column 4's width decides the state. Width 0 hides the sex, group, phone, entry date and
    ''' detail columns, and -1 sizes them to their content. The button text names the view that the
    ''' next click will give.
    ''' </summary>
    Private Sub btSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSimple.Click
        Dim i As Integer
        If Me.lvLista.Columns(4).Width > 0 Then
            For i = 4 To 8
                Me.lvLista.Columns(i).Width = 0
            Next
            Me.btSimple.Text = "Completo"
        Else
            For i = 4 To 8
                Me.lvLista.Columns(i).Width = -1
            Next
            Me.btSimple.Text = "Simple"
        End If
    End Sub
    ''' <summary>
    ''' The follow-up form gets the date from dtFecha in the student panel and this form as its
    ''' parent. It is shown before VerSeguimiento is called with the student ID.
    ''' </summary>
    Private Sub btSeguimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSeguimiento.Click
        Dim Item As ListViewItem
        If Me.lvLista.SelectedItems.Count > 0 Then
            Item = Me.lvLista.SelectedItems(0)
            If Item IsNot Nothing Then
                'Passo le informazzioni al form da visualizzare
                Dim frm As New frmSeguimiento()

                frm.dFecha = Me.dtFecha.Value
                frm.fParent = Me
                frm.Show()
                frm.VerSeguimiento(Item.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' FormDisposing receives bAllSaved, so it knows whether changes are still pending.
    ''' </summary>
    Private Sub frmMantEst_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bAllSaved, True)
    End Sub
    ''' <summary>
    ''' Toggles an X in the clicked room column. Columns 0 (hidden ID) and 1 (speech name) are
    ''' ignored because the index must exceed 1, so clicking column 3 toggles room 2.
    ''' </summary>
    Private Sub lvAsignaciones_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAsignaciones.MouseClick
        Dim itm As ListViewItem = Me.lvAsignaciones.GetItemAt(e.X, e.Y)
        Dim lvitm As Integer
        Dim sub_itm As ListViewItem.ListViewSubItem

        If itm Is Nothing Then Exit Sub
        lvitm = GetListViewSubItem(Me.lvAsignaciones, New Point(e.X, e.Y))
        sub_itm = itm.SubItems(lvitm)
        If lvitm > 1 Then
            If sub_itm.Text = "X" Then
                itm.SubItems(lvitm).Text = Nothing
            Else
                itm.SubItems(lvitm).Text = "X"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every assignment of the student is removed, working from a ToList snapshot so removal does
    ''' not disturb the loop, and then rebuilt from the grid. A row with every room marked becomes
    ''' one element with SALA "0". Otherwise each marked room becomes its own element. The local
    ''' bBorrar means "all rooms marked" here.
    ''' </summary>
    Private Sub btAsignOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAsignOK.Click
        Dim itmLV As ListViewItem
        Dim XNode As XmlElement
        Dim bBorrar As Boolean
        Try
            bSaved = False
            bAllSaved = False
            'Elimina le assegnazioni dello studente
            For Each XNode In XML_Datos_Dis.SelectNodes("*[@ID_EST='" & sIdEst & "']").Cast(Of XmlElement)().ToList()
                XML_Datos_Dis.RemoveChild(XNode)
            Next
            'Le aggiunge nuovamente
            For Each itmLV In Me.lvAsignaciones.Items
                bBorrar = False
                ' The loop stops at the first empty room, so bBorrar stays True only when every
                ' room is marked. With 3 rooms and marks in rooms 1 and 3, it ends False and the
                ' per-room branch runs.
                For J As Integer = 2 To nSalasMaximas + 1
                    If itmLV.SubItems(J).Text <> Nothing Then
                        bBorrar = True
                    Else
                        bBorrar = False
                        Exit For
                    End If
                Next
                If bBorrar Then
                    'Creo un nuovo elemento
                    XML_TMP_Dis = XML_DATA.CreateElement(NODO_Hijo_Dis)
                    XML_TMP_Dis.SetAttribute("ID_EST", sIdEst)
                    XML_TMP_Dis.SetAttribute("ID_DIS", itmLV.Text)
                    XML_TMP_Dis.SetAttribute("SALA", "0")
                    XML_Datos_Dis.AppendChild(XML_TMP_Dis)
                Else
                    For J As Integer = 2 To nSalasMaximas + 1
                        If itmLV.SubItems(J).Text <> Nothing Then
                            XML_TMP_Dis = XML_DATA.CreateElement(NODO_Hijo_Dis)
                            XML_TMP_Dis.SetAttribute("ID_EST", sIdEst)
                            XML_TMP_Dis.SetAttribute("ID_DIS", itmLV.Text)
                            ' Column J holds room J - 1, so column 2 is room 1.
                            XML_TMP_Dis.SetAttribute("SALA", J - 1)
                            XML_Datos_Dis.AppendChild(XML_TMP_Dis)
                        End If
                    Next
                End If
            Next
            AlterA(False)
            CargaDiscursos()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btAsigCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAsigCancel.Click
        AlterA(False)
    End Sub
    ''' <summary>
    ''' The grid is built before the panel is shown; any error is reported and the panel stays
    ''' closed.
    ''' </summary>
    Private Sub VerAsignaciones()
        Try
            ConfiguraAsignaciones()
            AlterA(True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The grid gets a hidden ID column, a name column and one column per room up to nSalasMaximas.
    ''' Its rows are the DISCURSOS children whose SEXO_EST matches the student's sex code or is '3',
    ''' or all children when no student is set. The student's current assignments are then marked,
    ''' and lvDetalle is refilled along the way.
    ''' </summary>
    Private Sub ConfiguraAsignaciones()
        Dim itmLV As ListViewItem
        Dim String_Sexo As String
        Dim XNode, xCat As XmlElement
        Dim MiSexo As String

        Try
            MiSexo = "*"
            Me.lvAsignaciones.Clear()
            Me.lvAsignaciones.Columns.Add("ID", 0)
            Me.lvAsignaciones.Columns.Add("Discurso", 150, HorizontalAlignment.Left)
            For J As Integer = 1 To nSalasMaximas
                Me.lvAsignaciones.Columns.Add("Sala " & J.ToString, 75, HorizontalAlignment.Center)
            Next

            If sIdEst <> Nothing Then
                ' The student's sex is turned into a code with LoadID and placed in the SEXO_EST
                ' filter.
                String_Sexo = LoadID(LoadStudentSex(sIdEst, False))
                MiSexo = "*[@SEXO_EST='" & String_Sexo & "' or @SEXO_EST='3']"
            End If
            xCat = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS")
            For Each XNode In xCat.SelectNodes(MiSexo)
                itmLV = Me.lvAsignaciones.Items.Add(XNode.GetAttribute("ID"))
                itmLV.SubItems.Add(XNode.GetAttribute("NOMBRE"))
                For J As Integer = 1 To nSalasMaximas
                    itmLV.SubItems.Add("")
                Next
            Next
            Me.lvDetalle.BeginUpdate()
            Me.lvDetalle.Items.Clear()
            If sIdEst <> Nothing Then

                Me.lblEstudiante.Text = "Estudiante: " & LoadStudent(sIdEst, True) & vbLf & "Categoría:  " & LoadText(LoadStudentCategory(sIdEst, False))
                For Each XNode In XML_Datos_Dis.SelectNodes("*[@ID_EST=" & sIdEst & "]")
                    'Cerca se è già in lista
                    For Each itmLV In Me.lvAsignaciones.Items
                        If itmLV.Text = XNode.GetAttribute("ID_DIS") Then
                            If XNode.GetAttribute("SALA") = "0" Then
                                For Z As Integer = 2 To nSalasMaximas + 1
                                    itmLV.SubItems(Z).Text = "X"
                                Next
                            Else
                                ' SALA "2" marks column 3, which is headed "Sala 2".
                                itmLV.SubItems(CInt(XNode.GetAttribute("SALA")) + 1).Text = "X"
                            End If
                        End If
                    Next
                    ItemD = Nothing
                    ' lvDetalle is rebuilt from the same assignment elements while the grid is
                    ' marked.
                    AddItemD(XNode)
                Next
            End If
            Me.lvDetalle.EndUpdate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When the pointer is over no row, GetItemAt returns Nothing and reading its Index raises an
    ''' error. On Error then jumps to the end, leaving the tooltip as it was. Flagged rows show
    ''' their Tag warning; other rows clear it.
    ''' </summary>
    Private Sub lvLista_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLista.MouseMove
        On Error GoTo Errore
        Dim Item As ListViewItem
        Item = Me.lvLista.GetItemAt(e.X, e.Y)
        If Me.lvToolItem Is Nothing OrElse Me.lvToolItem.Index <> Item.Index Then
            Me.lvToolItem = Item
            If Me.lvToolItem.Tag <> Nothing Then
                ToolTip.SetToolTip(Me.lvLista, CStr(Me.lvToolItem.Tag))
            Else
                ToolTip.SetToolTip(Me.lvLista, Nothing)
            End If
        End If
Errore:
    End Sub

    ''' <summary>
    ''' Enter in the surname field moves to the sex link, where the sex, category and group pickers
    ''' chain focus onward.
    ''' </summary>
    Private Sub txtApellidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApellidos.KeyPress
        If e.KeyChar = Chr(13) Then
            lnkSexo.Select()
        End If
    End Sub

    Private Sub txtApellidos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApellidos.TextChanged

    End Sub

    Private Sub lvAsignaciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvAsignaciones.SelectedIndexChanged

    End Sub
End Class
