' Tracks, for one chosen student, which aspects in lvLista have an assignment, exercises or a
' conclusion, stored as ASIGNACION elements under the ASIGNACIONES node of XML_SCHOOL. Choosing a
' student fills list columns 5 to 7 from XML_Datos. Editing a row, through the paValues panel or
' by clicking one of those columns, builds a new element in btSiModificar, and Change swaps it in
' for the old one. Edits stay in XML_Datos until Guardar writes that node to SCHOOL.xml, and
' bSaved and bAllSaved decide the prompts shown on close and cancel.
Imports System.Threading.Thread
Imports System.Xml

Public Class frmMantAOEst2

    ''' <summary>
    ''' Set to True when the form is closed through btCerrar.
    ''' </summary>
    Public bResult As Boolean = False
    ''' <summary>
    ''' The ASIGNACIONES node that every lookup and edit in this form uses; Guardar writes it back
    ''' to disk.
    ''' </summary>
    Private XML_Datos As XmlElement
    ''' <summary>
    ''' Record for the row being edited, shared by ModificarAO, Alter and btSiModificar. Change
    ''' declares its own local variable with the same name.
    ''' </summary>
    Private XML_TMP As XmlElement
    ''' <summary>
    ''' bSaved is cleared by any change in the editor controls. bAllSaved is cleared only when a
    ''' change reaches XML_Datos, and only bAllSaved drives the close, cancel and dispose handling.
    ''' </summary>
    Private bSaved As Boolean = True
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' Stays True while LoadData sets the first date values, so Texts_Changed does not count them
    ''' as user edits.
    ''' </summary>
    Private bInit As Boolean = True
    Private bNuevo As Boolean = False
    ''' <summary>
    ''' Row being edited. ModificarAO sets it, and Alter, btSiModificar and Change read it.
    ''' </summary>
    Private Item As ListViewItem

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Call TouchAjust(Me)
        Call LoadData()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' The change handlers are attached by AssignSub before the date pickers get their first
    ''' values, so bInit has to stay True until those assignments are done.
    ''' </summary>
    Private Sub LoadData()
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        Call LoadAspectos(lvLista)
        Call LoadIcons()
        Call AddSoundEvent(Me)
        Call AssignSub()
        dtpAsignacion.Value = NearWeekDay(Now, dSchoolDay)
        ' dtpFechaDefault keeps the starting date, which lvLista_MouseClick uses for quick edits.
        dtpFechaDefault.Value = dtpAsignacion.Value
        bInit = False
        Call MoveControl.AsignarEventos(paValues, False)
    End Sub


#Region "CERRAR"
    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If bAllSaved = False Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & Chr(10) _
                & "¿Desea guardarlos antes de salir?" _
                , Me.Text _
                , MessageBoxButtons.YesNo _
                , MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                ' Answering No drops the pending edits through LoadTotalData and resets both flags
                ' before the form closes.
                Call LoadTotalData()
            Else
                Call btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
        bResult = True
    End Sub
#End Region

#Region "GUARDAR"

    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Call Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Reloads SCHOOL.xml from disk and swaps its ASIGNACIONES node for the in-memory XML_Datos.
    ''' Only this node carries changes from this form; the rest of the file is saved as it was read.
    ''' </summary>
    Public Sub Guardar()
        Dim Saved As Boolean = False
        With XML_SCHOOL
            .Load(Application.StartupPath & "\SCHOOL.xml")
            .DocumentElement.ReplaceChild(XML_Datos, .DocumentElement.SelectSingleNode("ASIGNACIONES"))
            .Save(Application.StartupPath & "\SCHOOL.xml")
            bSaved = True
            bAllSaved = True
        End With
    End Sub

#End Region

#Region "SUBS"
    Private Sub AssignSub()
        AddHandler dtpAsignacion.ValueChanged, AddressOf Texts_Changed
        AddHandler ckAsig.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckEjecicios.CheckedChanged, AddressOf Texts_Changed
        AddHandler ckConc.CheckedChanged, AddressOf Texts_Changed
    End Sub
    Private Sub Texts_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks the open edit as unsaved, except while LoadData is still setting initial values.
        If bInit = False Then bSaved = False
    End Sub
#End Region

#Region "CANCELAR"
    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & Chr(10) & "Esto hará que se carguen nuevamente.", _
            Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Resets both flags, calls LoadTotalData and then takes XML_Datos from XML_SCHOOL again, so
    ''' later edits work on whatever node XML_SCHOOL holds after that call. The list is refilled for
    ''' the current student if one is loaded.
    ''' </summary>
    Public Sub Cancelar()
        bAllSaved = True
        bSaved = True
        Call LoadTotalData()
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        If txtEstudiante.Tag <> Nothing Then Call CargaAspectos(txtEstudiante.Tag)
    End Sub

#End Region

#Region "ABRIR"

    Private Sub LoadIcons()

        btGuardar.Image = LoadImg(eImage.iSave)
        btModificar.Image = LoadImg(eImage.iModify)
        btNoModificar.Image = LoadImg(eImage.iCancel)
        btSiModificar.Image = LoadImg(eImage.iModify)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btPrintList.Image = LoadImg(eImage.iPreview)
        btCerrar.Image = LoadImg(eImage.iClose)

    End Sub

#End Region

#Region "CARGA ESTUDIANTE"

    ''' <summary>
    ''' The student Id is kept in txtEstudiante.Tag. ModificarAO needs it to be set, and the XPath
    ''' queries paste it in unquoted.
    ''' </summary>
    Public Sub LoadStudentAO(ByVal Id As String)
        Call CleanAO()
        txtEstudiante.Text = LoadStudent(Id, True)
        txtEstudiante.Tag = Id
        Call CargaAspectos(Id)
    End Sub

    Private Sub lnkEstudiante_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstudiante.LinkClicked
        Dim sTMP As String = SelectStudent(True)
        If sTMP <> Nothing Then
            Call LoadStudentAO(LoadID(sTMP))
        End If
    End Sub

    Private Sub CleanAO()
        lvLista.BeginUpdate()
        For Each Element As ListViewItem In lvLista.Items
            Element.SubItems(5).Text = Nothing
            Element.SubItems(6).Text = Nothing
            Element.SubItems(7).Text = Nothing
        Next
        lvLista.EndUpdate()
    End Sub

    ''' <summary>
    ''' For each aspect row, clears columns 5 to 7 and then fills them from every ASIGNACION with an
    ''' empty ID that matches this student and the row's aspect, so the last match wins. Example:
    ''' ASIGNACION TRUE, EJERCICIOS empty and CONCLUSION FALSE show FECHA in column 5 and leave
    ''' columns 6 and 7 empty.
    ''' </summary>
    Private Sub CargaAspectos(ByVal IdEst As String)
        Dim bSav As Boolean = False
        lvLista.BeginUpdate()
        For Each Element As ListViewItem In lvLista.Items
            Element.SubItems(5).Text = Nothing
            Element.SubItems(6).Text = Nothing
            Element.SubItems(7).Text = Nothing
            For Each XML_TMP As XmlElement In XML_Datos.SelectNodes("*[@ID='' and @ID_EST=" & IdEst & " and @ID_ASP=" & Element.Text & "]")
                Element.SubItems(5).Text = IIf(CBool(XML_TMP.GetAttribute("ASIGNACION")), XML_TMP.GetAttribute("FECHA"), "")
                ' The length check keeps an empty EJERCICIOS value from reaching CBool and leaves
                ' the column empty.
                If XML_TMP.GetAttribute("EJERCICIOS").Length > 0 Then
                    Element.SubItems(6).Text = IIf(CBool(XML_TMP.GetAttribute("EJERCICIOS")), "X", Nothing)
                Else
                    Element.SubItems(6).Text = Nothing
                End If
                Element.SubItems(7).Text = IIf(CBool(XML_TMP.GetAttribute("CONCLUSION")), XML_TMP.GetAttribute("FECHA"), "")
                Call ReleaseMemmory()
            Next
        Next
        lvLista.EndUpdate()
    End Sub

#End Region

#Region "ALTERAR"
    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        Call ModificarAO(True)
    End Sub

    ''' <summary>
    ''' Does nothing until a student is loaded and a row is selected. Visible set to False loads the
    ''' record without opening the paValues panel.
    ''' </summary>
    Private Sub ModificarAO(Optional ByVal Visible As Boolean = True)
        If txtEstudiante.Tag = Nothing Then
            Exit Sub
        End If
        If lvLista.SelectedItems.Count > 0 Then
            Item = lvLista.SelectedItems.Item(0)
            If Item IsNot Nothing Then
                ' Finds the record with a path from the document root. If no record exists,
                ' XML_TMP is Nothing and Alter keeps the current check states.
                XML_TMP = XML_SCHOOL.SelectSingleNode("*/ASIGNACIONES/*[@ID='' and @ID_EST=" + txtEstudiante.Tag + " and @ID_ASP=" + Item.Text + "]")
                Call Alter(True, Visible)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With bVer set, copies the row and its record into the editor and, if asked, shows the panel
    ''' and locks the list. Without bVer, resets every editor control and unlocks the list.
    ''' </summary>
    Private Sub Alter(Optional ByVal bVer As Boolean = True, Optional ByVal Visible As Boolean = True)
        ' A FECHA that CDate cannot read skips that assignment, and the remaining controls are
        ' still filled.
        On Error Resume Next
        If bVer Then
            'enla vista
            txtID.Text = Item.Text
            txtAspecto.Text = LoadAspect(Item.Text, True)
            If XML_TMP IsNot Nothing Then
                dtpAsignacion.Value = CDate(XML_TMP.GetAttribute("FECHA"))
                ckAsig.Checked = CBool(XML_TMP.GetAttribute("ASIGNACION"))
                ckEjecicios.Checked = CBool(XML_TMP.GetAttribute("EJERCICIOS"))
                ckConc.Checked = CBool(XML_TMP.GetAttribute("CONCLUSION"))
            End If
            If Visible Then
                paValues.Visible = True
                lvLista.Enabled = False ' paValues sits inside paNormal
                gbNormal.Enabled = False
            End If
        Else
            'esconderlo
            txtID.Text = Nothing
            txtAspecto.Text = Nothing
            dtpAsignacion.Value = NearWeekDay(Now, dSchoolDay)
            dtpAsignacion.Enabled = True
            ckEjecicios.Checked = False
            ckAsig.Checked = False
            ckConc.Checked = False
            paNormal.Enabled = True
            gbNormal.Enabled = True
            lvLista.Enabled = True
            paValues.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a full ASIGNACION from the editor and mirrors it into columns 5 to 7 of Item. Both
    ''' date columns show the same FECHA, taken from NearWeekDay.
    ''' </summary>
    Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
        On Error Resume Next
        lvLista.BeginUpdate()
        ' The element comes from XML_DATA and not XML_SCHOOL, which is why Change has to import it
        ' before appending it.
        XML_TMP = XML_DATA.CreateElement("ASIGNACION")
        XML_TMP.SetAttribute("ID", "")
        XML_TMP.SetAttribute("ID_PRO", "")
        XML_TMP.SetAttribute("FECHA", NearWeekDay(dtpAsignacion.Value, dSchoolDay).ToShortDateString)
        XML_TMP.SetAttribute("ID_EST", txtEstudiante.Tag)
        XML_TMP.SetAttribute("SALA", "")
        XML_TMP.SetAttribute("ID_ASP", txtID.Text)
        XML_TMP.SetAttribute("ID_MAR", "")
        XML_TMP.SetAttribute("ID_AYU", "")
        XML_TMP.SetAttribute("ID_ESTADO", "")
        If ckAsig.Checked = True Then
            XML_TMP.SetAttribute("ASIGNACION", ckAsig.Checked.ToString.ToUpper)
            Item.SubItems(5).Text = NearWeekDay(dtpAsignacion.Value, dSchoolDay).ToShortDateString
        Else
            XML_TMP.SetAttribute("ASIGNACION", "FALSE")
            Item.SubItems(5).Text = Nothing
        End If

        XML_TMP.SetAttribute("EJERCICIOS", ckEjecicios.Checked.ToString.ToUpper)
        Item.SubItems(6).Text = IIf(ckEjecicios.Checked, "X", "")
        If ckConc.Checked = True Then
            XML_TMP.SetAttribute("CONCLUSION", ckConc.Checked.ToString.ToUpper)
            Item.SubItems(7).Text = NearWeekDay(dtpAsignacion.Value, dSchoolDay).ToShortDateString
        Else
            XML_TMP.SetAttribute("CONCLUSION", "FALSE")
            Item.SubItems(7).Text = Nothing
        End If
        XML_TMP.SetAttribute("TIEMPO", "")
        XML_TMP.SetAttribute("MENSAJE", "")
        XML_TMP.SetAttribute("COMENTARIO", "AO agregado fuera del programa")
        XML_TMP.SetAttribute("ENTREGADA", "TRUE")
        XML_TMP.SetAttribute("TEXTO_AD", "")
        XML_TMP.SetAttribute("RESET", "FALSE")
        ' Must stay after the column updates above. Change reads the selected row's columns 5 to 7
        ' to decide whether to keep the record or drop it.
        Err.Clear()
        Call Change(XML_TMP)
        ' Change runs under On Error Resume Next, so a failure inside it lands here as a nonzero
        ' Err.Number, and the dirty flags are then left unchanged.
        Dim bChanged As Boolean = (Err.Number = 0)
        Call Alter(False, True)
        If bChanged Then
            bSaved = False
            bAllSaved = False
        End If
        Item = Nothing
        XML_TMP = Nothing
        lvLista.EndUpdate()
    End Sub


    ''' <summary>
    ''' Assumes Item and the first selected row are the same row and that their columns already show
    ''' the new values.
    ''' </summary>
    Private Sub Change(ByVal xmlNodo As XmlElement)
        Dim bNew As Boolean = False

        ' bNew marks that no old record exists, so there is nothing to remove.
        Dim XML_TMP As XmlElement = XML_Datos.SelectSingleNode("*[@ID='' and @ID_EST=" + txtEstudiante.Tag + " and @ID_ASP=" + Item.Text + "]")
        If XML_TMP Is Nothing Then
            XML_TMP = XML_SCHOOL.CreateElement("ASIGNACION")
            bNew = True
        End If
        ' Empty columns 5, 6 and 7 mean nothing is recorded. The old record is removed and nothing
        ' replaces it. Otherwise the old record is removed and the new one goes at the end of ASIGNACIONES.
        If lvLista.SelectedItems(0).SubItems(5).Text = Nothing AndAlso lvLista.SelectedItems(0).SubItems(6).Text = Nothing AndAlso lvLista.SelectedItems(0).SubItems(7).Text = Nothing Then
            Try
                If bNew = False Then
                    XML_Datos.RemoveChild(XML_TMP)
                End If
            Catch ex As Exception
            End Try
        Else
            Try
                If bNew = False Then
                    XML_Datos.RemoveChild(XML_TMP)
                End If
            Catch ex As Exception
            End Try
            XML_TMP = xmlNodo

            ' ImportNode makes a deep copy owned by XML_SCHOOL, and that copy is appended.
            XML_Datos.AppendChild(XML_SCHOOL.ImportNode(XML_TMP, True))
        End If
    End Sub

    Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
        XML_TMP = Nothing
        Item = Nothing
        Call Alter(False, True)
        ' Discarding the panel edit clears bSaved only if nothing else is pending.
        If bAllSaved = True Then bSaved = True
    End Sub

#End Region

#Region "HTML"

    Private Sub btPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        ' Sends the list, as currently shown, to HTML_Listview with the form title.
        Call HTML_Listview(lvLista, Me.Text)
    End Sub

#End Region

    Private Sub frmMantAOEst_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Passes bAllSaved so FormDisposing knows whether edits are still pending.
        Call FormDisposing(Me, bAllSaved, True)
    End Sub

    ''' <summary>
    ''' Clicking a cell in columns 5 to 7 toggles the whole record. An empty cell sets all three
    ''' checks with the default date. A filled cell clears all three, so Change then removes the
    ''' record.
    ''' </summary>
    Private Sub lvLista_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLista.MouseClick
        Try
            Dim Item As ListViewItem = lvLista.GetItemAt(e.X, e.Y)
            If Item Is Nothing Then Exit Sub
            Dim Index As Integer = GetListViewSubItem(lvLista, New Point(e.X, e.Y))
            Dim SubItem As ListViewItem.ListViewSubItem = Item.SubItems(Index)

            'esta seleccionando un subitem
            If Index >= 5 AndAlso Index <= 7 Then
                ' Loads the row into Item and XML_TMP without showing the panel. btSiModificar
                ' needs both.
                Call Me.ModificarAO(False)
                If SubItem.Text = Nothing Then
                    dtpAsignacion.Value = NearWeekDay(dtpFechaDefault.Value, dSchoolDay)
                    ckAsig.Checked = True
                    ckEjecicios.Checked = True
                    ckConc.Checked = True
                Else
                    ckAsig.Checked = False
                    ckEjecicios.Checked = False
                    ckConc.Checked = False
                End If
                ' Commits at once. The sender and event arguments are not used by that handler.
                Me.btSiModificar_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged

    End Sub

End Class
