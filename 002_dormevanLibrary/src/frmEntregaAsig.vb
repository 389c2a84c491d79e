' Lists school assignments by date and lets the user tick the ones that have been delivered,
' writing the ENTREGADA flag back to the XML data and saving it to SCHOOL.xml. Changing dtFecha
' runs CargaDatos, which appends that date's rows to lvDiscursos, and btAgregarMes walks dtFecha
' through every day of a month so the rows add up. Ticking a row fires ItemCheck, which edits the
' matching element under xmlAsignacines, updates nTotal and clears bSaved. Guardar writes that
' element back to disk. bInit has to be True while rows are being added, so that setting Checked
' in code does not count as a user edit.
Imports System.Xml
Imports dormevan.Library.ListViewColumnSort

Public Class frmEntregaAsig
    ' Flag for Saving data (prevents exiting without saving)
    Dim bSaved As Boolean = True

    ' Flag to prevent infinite loop excecuting changes from the code when the items is checketd
    Dim bInit As Boolean = True

    ''' <summary>
    ''' Held reference to the ASIGNACIONES element. ItemCheck edits it directly, and Guardar puts it
    ''' back into the reloaded document.
    ''' </summary>
    Dim xmlAsignacines As XmlElement = CType(XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES"), XmlElement)

    ''' <summary>
    ''' Running count of undelivered rows. CargaDatos adds to it and never resets it, because rows
    ''' are appended, not replaced. It is reset only when btAgregarMes clears the list.
    ''' </summary>
    Dim nTotal As Integer = 0

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        TouchAjust(Me)
    End Sub

    Private Sub frmEntregaAsig_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormDisposing(Me, bSaved, False)
    End Sub

    Private Sub frmEntregaAsig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadIcons()
        AddSoundEvent(Me)
        ' Loads the rows for the date already shown before the month and year spinners are set to
        ' the current month.
        dtFecha_ValueChanged(sender, e)
        Me.nudMesActual.Value = Now.Month
        Me.nudAnnoActual.Value = Now.Year
    End Sub


    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        CargaDatos(Me.dtFecha.Value.ToShortDateString)
    End Sub

    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bSaved Then
            If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
                                   "¿Desea guardarlos antes de salir?", _
                        Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Answering No discards the edits: bSaved becomes True, so the flag passed to
                ' FormDisposing no longer reports unsaved changes.
                bSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub CargaDatos(ByVal Fecha As String)
        ' While bInit is True, ItemCheck ignores the events raised by setting lvi.Checked below,
        ' so loading neither edits the XML nor changes nTotal.
        bInit = True
        On Error GoTo -1
        Me.lvDiscursos.BeginUpdate()
        Dim lvi As ListViewItem
        ' Fecha is a short date string, so it matches only if FECHA was stored in the same format.
        ' Assignments load only when a CANTICOS entry exists for that date.
        Dim xPrograma As XmlElement = CType(XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" & Fecha & "']"), XmlElement)
        If Not xPrograma Is Nothing Then
            Me.lblCantico.Text = "Cántico: " & xPrograma.GetAttribute("NUMERO")
            ' If REPASO and VISITA are both true, "Repaso" is shown.
            If xPrograma.GetAttribute("REPASO") Then
                Me.lblEspecial.Visible = True
                Me.lblEspecial.Text = "Repaso"
            ElseIf xPrograma.GetAttribute("VISITA") Then
                Me.lblEspecial.Visible = True
                Me.lblEspecial.Text = "Visita"
            Else
                Me.lblEspecial.Visible = False
            End If
            Dim x As XmlElement
            ' Each assignment is joined to its program on both ID_PRO and FECHA. An assignment
            ' with no matching program is skipped and adds no row.
            For Each x In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@FECHA='" & Fecha & "']")
                xPrograma = CType(XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[@ID='" & x.GetAttribute("ID_PRO") & _
                                    "' and @FECHA='" & x.GetAttribute("FECHA") & "']"), XmlElement)
                If Not xPrograma Is Nothing Then
                    ' Column layout: 0 date, 1 type, 2 SALA, 3 student, 4 title, 5 source, 6
                    ' aspect, 7 marc, 8 assistant, 9 message, 10 and 11 raw ID_ASP/ID_MAR, 12
                    ' siglas, 13 assignment ID, 14 ID_PRO, 15 ID_DIS. ItemCheck reads columns 13
                    ' and 14.
                    lvi = Me.lvDiscursos.Items.Add(x.GetAttribute("FECHA"))
                    lvi.SubItems.Add(LoadDiscType(xPrograma.GetAttribute("ID_DIS"), True))
                    lvi.SubItems.Add(x.GetAttribute("SALA"))
                    lvi.SubItems.Add(LoadStudent(x.GetAttribute("ID_EST"), True))
                    lvi.SubItems.Add(xPrograma.GetAttribute("TITULO"))
                    lvi.SubItems.Add(xPrograma.GetAttribute("FUENTE"))
                    lvi.SubItems.Add(LoadAspect(x.GetAttribute("ID_ASP"), True))
                    lvi.SubItems.Add(LoadMarc(x.GetAttribute("ID_MAR"), True))
                    lvi.SubItems.Add(LoadStudent(x.GetAttribute("ID_AYU"), True))
                    lvi.SubItems.Add(x.GetAttribute("MENSAJE"))
                    ' An empty ID_ASP (and ID_MAR below) is shown as "0" instead of blank.
                    lvi.SubItems.Add(IIf(x.GetAttribute("ID_ASP") = vbNullString, "0", x.GetAttribute("ID_ASP")))
                    lvi.SubItems.Add(IIf(x.GetAttribute("ID_MAR") = vbNullString, "0", x.GetAttribute("ID_MAR")))
                    lvi.SubItems.Add(LoadDiscSiglas(xPrograma.GetAttribute("ID_DIS")))
                    lvi.SubItems.Add(x.GetAttribute("ID"))
                    lvi.SubItems.Add(x.GetAttribute("ID_PRO"))
                    lvi.SubItems.Add(xPrograma.GetAttribute("ID_DIS"))
                    ' ENTREGADA holds the "TRUE"/"FALSE" text that ItemCheck writes. Undelivered
                    ' rows get ColorNoEntregada and add 1 to nTotal.
                    If Not CBool(x.GetAttribute("ENTREGADA")) Then
                        lvi.Checked = False
                        lvi.BackColor = ColorNoEntregada
                        nTotal += 1
                    Else
                        lvi.Checked = True
                    End If
                End If
            Next
        End If
        ' Sorts by SALA, then ID_DIS, then date, so the date order is applied last.
        LViewOrder(Me.lvDiscursos, 2, TipoCompare.Cadena, SortOrder.Ascending)
        LViewOrder(Me.lvDiscursos, 15, TipoCompare.Cadena, SortOrder.Ascending)
        LViewOrder(Me.lvDiscursos, 0, TipoCompare.Fecha, SortOrder.Ascending)
        TotalNoEntregadas(nTotal)
        Me.lvDiscursos.EndUpdate()
        bInit = False
    End Sub

    Private Sub LoadIcons()
        Me.btGuardar.Image = LoadImg(eImage.iSave)
        Me.btCerrar.Image = LoadImg(eImage.iClose)
        Me.btAgregarMes.Image = LoadImg(eImage.iProcess)
        Me.btImprimir.Image = LoadImg(eImage.iPreview)
        Me.btSoloSinEntregar.Image = LoadImg(eImage.iProcess2)
    End Sub

    Private Sub btAgregarMes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAgregarMes.Click
        Me.lvDiscursos.BeginUpdate()
        If Me.lvDiscursos.Items.Count > 0 Then
            If MessageBox.Show("¿Desea limpiar la lista actual?", _
                        Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                        DialogResult.Yes Then
                ' If the user declines, the current rows and nTotal stay, and the month's days are
                ' appended to them.
                Me.lvDiscursos.Items.Clear()
                nTotal = 0
            End If
        End If
        InitWait()
        Wait("Cargando asignaciones del mes")
        Dim e2 As XmlElement
        ' Setting dtFecha to each DATE fires ValueChanged, which loads that day. A DATE equal to
        ' the value already shown raises no ValueChanged event, so that day is not loaded again.
        Dim eMes As XmlElement = TotalDays(dSchoolDay, Convert.ToInt32(nudAnnoActual.Value), Convert.ToInt32(nudMesActual.Value))
        For Each e2 In eMes.ChildNodes
            Try
                Me.dtFecha.Value = CDate(e2.GetAttribute("DATE"))
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        Me.lvDiscursos.EndUpdate()
        CloseWait()
    End Sub

    Private Sub lvDiscursos_ColumnClick(ByVal sender As Object, _
                   ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvDiscursos.ColumnClick
        If e.Column = 0 Then
            LViewOrder(Me.lvDiscursos, e.Column, TipoCompare.Fecha, SortOrder.None)
        Else
            LViewOrder(Me.lvDiscursos, e.Column, TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Public Sub Guardar()
        With XML_SCHOOL
            .Load(Application.StartupPath & "\SCHOOL.xml")
            xmlAsignacines = CType(.ImportNode(xmlAsignacines, True), XmlElement)
            .DocumentElement.ReplaceChild(xmlAsignacines, .DocumentElement.SelectSingleNode("ASIGNACIONES"))
            .Save(Application.StartupPath & "\SCHOOL.xml")
            bSaved = True
        End With
    End Sub

    ''' <summary>
    ''' ItemCheck fires before Checked changes, so lvi.Checked still holds the old state. For
    ''' example, clicking a ticked row sets NewValue to Unchecked, writes ENTREGADA="FALSE" and
    ''' raises nTotal by 1.
    ''' </summary>
    Private Sub lvDiscursos_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvDiscursos.ItemCheck
        If Not bInit Then
            lvDiscursos.BeginUpdate()
            Dim lvi As ListViewItem = lvDiscursos.Items(e.Index)
            ' The XML element is found by date plus the assignment ID and ID_PRO stored in columns
            ' 13 and 14, because a date can hold several assignments.
            Dim x As XmlElement = xmlAsignacines.SelectSingleNode("*[@FECHA='" & _
                                lvi.Text & "' and @ID='" & lvi.SubItems.Item(13).Text & _
                                "' and  @ID_PRO='" & lvi.SubItems(14).Text & "' ]")
            If lvi.Checked Then
                e.NewValue = CheckState.Unchecked
                x.SetAttribute("ENTREGADA", "FALSE")

                lvi.BackColor = ColorNoEntregada
                nTotal += 1
                TotalNoEntregadas(nTotal)
            Else
                e.NewValue = CheckState.Checked
                x.SetAttribute("ENTREGADA", "TRUE")
                nTotal -= 1
                TotalNoEntregadas(nTotal)
                lvi.BackColor = Color.White
            End If
            ' Any user toggle marks the data as unsaved, so btCerrar will ask before closing.
            bSaved = False
            lvDiscursos.EndUpdate()
        End If
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        HTML_Listview(Me.lvDiscursos, "Entrega de Asignaciones")
    End Sub

    Private Sub btSoloSinEntregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSoloSinEntregar.Click
        Dim lvi As ListViewItem
        lvDiscursos.BeginUpdate()
        ' Iterates over a copy of the items so that removing rows does not disturb the
        ' enumeration. Afterwards only unticked rows remain, and their count feeds the label.
        For Each lvi In New ArrayList(lvDiscursos.Items)
            If lvi.Checked Then
                lvDiscursos.Items.Remove(lvi)
            End If
        Next
        lvDiscursos.EndUpdate()
        TotalNoEntregadas(lvDiscursos.Items.Count)
    End Sub

    Private Sub TotalNoEntregadas(ByVal Total As Integer)
        If Total > 0 Then
            Me.lblCantidad.Text = "(" & Total.ToString & " No Entregadas)"
        Else
            Me.lblCantidad.Text = "(Todo OK!)"
        End If
    End Sub
End Class
