Public Class frmMantSexo
    'Public datos
    'Private propios
    Private XML_Datos As Xml.XmlElement
    Private XML_TMP As Xml.XmlElement
    ''' <summary>
    ''' bSaved also becomes False for edits not yet confirmed; bAllSaved only for changes applied to
    ''' XML_Datos and not yet written to the file.
    ''' </summary>
    Private bSaved As Boolean = True
    Private bAllSaved As Boolean = True
    Private bInit As Boolean = True
    Private bNuevo As Boolean = False
    Private Item As Windows.Forms.ListViewItem
    'Constantes
    Private Const NODO As String = "SEXOS"
    Private Const NODO_Hijo As String = "SEXO"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        modFunction.TouchAjust(Me)
    End Sub

#Region "Load-Close"
    ''' <summary>
    ''' FormDisposing receives bAllSaved, so it can tell whether changes are still pending.
    ''' </summary>
    Private Sub frmMantSexo_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyClass.Disposed
        modFunction.FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmMantSexo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cargamos los datos
        LoadData()

        'Cargo los iconos
        LoadIcons()

        'Sonido de los controles
        modFunction.AddSoundEvent(Me)

        'Asignar los eventos de cambio del textbox y checkbox
        AssignSub()

        'Movimiento de controles en el value
        bInit = False

        MoveControl.AsignarEventos(paValues, False)
    End Sub
#End Region

#Region "Mantenimiento extendido de datos"
    Private Sub LoadData()
        Dim XML_Nodo As Xml.XmlElement

        ' XML_Datos points into the shared XML_DATA document, so edits change that document before
        ' anything is written to the file.
        XML_Datos = modFunction.XML_DATA.DocumentElement.SelectSingleNode(NODO)
        lvLista.Items.Clear()
        For Each XML_Nodo In XML_Datos.ChildNodes
            AddItem(XML_Nodo)
        Next
    End Sub

    ''' <summary>
    ''' The subitems follow the column order ID, Nombre, Discursos.
    ''' </summary>
    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement, Optional ByRef Item As Windows.Forms.ListViewItem = Nothing)
        If Item Is Nothing Then
            Item = lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            Item.SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            Item.SubItems.Add(xmlNodo.GetAttribute("DISC"))
        Else
            Item.Text = xmlNodo.GetAttribute("ID")
            Item.SubItems(1).Text = xmlNodo.GetAttribute("NOMBRE")
            Item.SubItems(2).Text = xmlNodo.GetAttribute("DISC")
        End If
    End Sub

    Private Sub Alter(Optional ByVal bVer As Boolean = True)
        'Alterar la interface del usuario

        If bVer = True Then
            'Insertar datos en los controles de valor

            If XML_TMP IsNot Nothing Then
                'Sacamos del xml lo que necesitemos mostrar

                txtID.Text = XML_TMP.GetAttribute("ID")
                txtNombre.Text = XML_TMP.GetAttribute("NOMBRE")
                ' nupDiscursos accepts only 1 to 5; a DISC outside that range makes the Value
                ' setter throw.
                nupDiscursos.Value = CInt(XML_TMP.GetAttribute("DISC"))
            Else
                'En caso de inserción
                txtID.Text = modFunction.NewID(XML_Datos, "ID")
            End If

            'Cambiar los estados
            paValues.Visible = True
            ' The list and buttons stay disabled while editing, so Item and XML_TMP cannot change
            ' until confirm or discard.
            paNormal.Enabled = False
            gbNormal.Enabled = False
        Else
            'Modo de control principal

            'Vaciamos los controles de "values"
            txtID.Text = Nothing
            txtNombre.Text = Nothing
            ' 1 is the control's Minimum; assigning 0 would throw.
            nupDiscursos.Value = 1

            'Cambio los estados
            paNormal.Enabled = True
            gbNormal.Enabled = True
            paValues.Visible = False
        End If
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        If lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems(0)

            If Item IsNot Nothing Then
                ' The ID goes into the XPath without quotes, so the match is a numeric comparison.
                XML_TMP = XML_Datos.SelectSingleNode("*[@ID=" & Item.Text & "]") 'Buscamos el elemento en nuestro data

                'Alteramos la ventana
                Alter()
            End If
        End If
    End Sub

    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        If XML_TMP Is Nothing Then
            'Creamos un nuevo nodo
            XML_TMP = modFunction.XML_DATA.CreateElement(NODO_Hijo)
        End If

        ' The attributes must be copied before Alter(False), which clears these controls.
        XML_TMP.SetAttribute("ID", txtID.Text)
        XML_TMP.SetAttribute("NOMBRE", txtNombre.Text)
        XML_TMP.SetAttribute("DISC", nupDiscursos.Value.ToString.Trim)

        Alter(False)
        ' Item is Nothing when adding, so AddItem creates a new row; when editing, the selected
        ' row is updated in place.
        AddItem(XML_TMP, Item)
        bSaved = False
        bAllSaved = False

        ' Only a new node needs appending; an edited node is already a child of XML_Datos.
        If bNuevo = True Then
            'Si es un nuevo registro agregámoslo al XML
            bNuevo = False
            XML_Datos.AppendChild(XML_TMP)
        End If

        'Destruimos los objetos
        Item = Nothing
        XML_TMP = Nothing
    End Sub

    ''' <summary>
    ''' Alter(False) clears the controls, which raises Texts_Changed and sets bSaved to False, so
    ''' bSaved is restored when nothing else is pending.
    ''' </summary>
    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        'Restablecemos los objetos
        XML_TMP = Nothing
        Item = Nothing
        bNuevo = False

        'Alteramos la GUI
        Alter(False) 'Salir del estilo de edición

        'Si todo esta Guardado, entonces la inserción no es necesaria esta Guardada
        If bAllSaved = True Then bSaved = True
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If bAllSaved = False Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
                 "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                'En caso de no salvar, entonces cargamos la original
                bSaved = True
                bAllSaved = True
                ' Answering No discards the changes by reloading the stored data before closing.
                modFunction.LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        ' btCerrar is the CancelButton, so Escape also runs this prompt.
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub Guardar()
        'Guarda todos los datos de la ventana

        With modFunction.XML_DATA
            ' Reloading the file first means only the NODO section written back comes from this
            ' window; every other section is taken as it is on disk. XML_Datos keeps the same
            ' owner document object across Load, so ReplaceChild accepts it without an import.
            .Load(Application.StartupPath & "\DATA.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode(NODO))
            .Save(Application.StartupPath & "\DATA.xml")
        End With

        'Indicar que esta Guardado
        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub AssignSub()
        'Asignar los eventos de cambios al textbox y checkbox
        AddHandler txtID.TextChanged, AddressOf Texts_Changed
        AddHandler txtNombre.TextChanged, AddressOf Texts_Changed
        AddHandler nupDiscursos.ValueChanged, AddressOf Texts_Changed
    End Sub

    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' bInit keeps changes made while the form loads from counting as edits.
        If bInit = False Then bSaved = False
    End Sub

#End Region

#Region "SubMenú"
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim i As Windows.Forms.ListViewItem

        If lvLista.SelectedItems.Count > 0 Then
            i = lvLista.SelectedItems(0)

            If Not i Is Nothing Then
                'Pedimos verificación antes de borrar el registro
                If MessageBox.Show("¿Desea eliminar el registro actual?", Me.Text, _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The record is removed from XML_Datos at once; the file changes only when
                    ' Guardar runs.
                    XML_Datos.RemoveChild(XML_Datos.SelectSingleNode("*[@ID=" & i.Text & "]")) 'Borramos el elemento del XML
                    lvLista.Items.Remove(i) 'Borramos el valor del ListView
                    lvLista.Refresh() 'Refrescamos la vista
                    bAllSaved = False 'Todo no esta guardado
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
        XML_TMP = Nothing
        Alter()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If bAllSaved = False Then
            'La propiedad bSaved a cambiado, por que la inserción no esta guardada

            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & _
                "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            'No hay cambios
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub Cancelar()
        bSaved = True
        bAllSaved = True

        modFunction.LoadTotalData() 'Cargamos los valores de la base
        ' LoadData must follow LoadTotalData so XML_Datos points into the freshly loaded content.
        LoadData() 'Copiamos los datos
    End Sub
#End Region

#Region "Ordenar los elementos"
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        modFunction.LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
    End Sub
#End Region

    Private Sub LoadIcons()
        'Menú principal
        btAgregar.Image = modFunction.LoadImg(modFunction.eImage.iAdd)
        btBorrar.Image = modFunction.LoadImg(modFunction.eImage.iDel)
        btGuardar.Image = modFunction.LoadImg(modFunction.eImage.iSave)
        btModificar.Image = modFunction.LoadImg(modFunction.eImage.iModify)
        btNoModificar.Image = modFunction.LoadImg(modFunction.eImage.iCancel)
        btSiModificar.Image = modFunction.LoadImg(modFunction.eImage.iModify)
        btCancelar.Image = modFunction.LoadImg(modFunction.eImage.iCancel)
        btCerrar.Image = modFunction.LoadImg(modFunction.eImage.iClose)
    End Sub
End Class
