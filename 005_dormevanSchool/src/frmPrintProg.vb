' A WinForms screen for assembling a printable school programme. Picking a date fills lvDiscursos
' with that week's assignments, read from XML_SCHOOL by joining PROGRAMAS and ASIGNACIONES on
' programme ID and date. Chosen rows are cloned into lvLista, either by hand or for a whole month
' at once. Printing or previewing turns lvLista into the xmlPrograma document, grouped by week,
' and passes it to the room report to get HTML. CrearPrograma reads lvLista by fixed sub-item
' positions, so those positions must match the order in which CargaDatos adds columns.
Imports dormevan.Library.modFunction
Public Class frmPrintProg
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        TouchAjust(Me)
        AddSoundEvent(Me)

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        dtFecha.Value = NearWeekDay(Now, dSchoolDay)
    End Sub


#End Region

    ''' <summary>
    ''' Built fresh by CrearPrograma on each print or preview and then read by GenerarPrograma, so
    ''' the two must run in that order.
    ''' </summary>
    Private xmlPrograma As System.Xml.XmlDocument

    Private Sub frmPrintProg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
        LoadIcons()

        ' Called directly so the list is filled on first show, whether or not the picker raised
        ' its change event earlier.
        dtFecha_ValueChanged(sender, e)
        nudMesActual.Value = Now.Month
        nudAnnoActual.Value = Now.Year
    End Sub

    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        CargaDatos(dtFecha.Value.ToShortDateString)
    End Sub

    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub lvDiscursos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDiscursos.DoubleClick
        btAgregar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Loads an older column layout (initials, state, flag columns marked "X") that does not match
    ''' the positions CrearPrograma reads. The local xmlPrograma hides the form field of the same
    ''' name, so the field is left untouched.
    ''' </summary>
    Private Sub CargaDatos2(ByVal Fecha As String)

        Dim xmlAsign As System.Xml.XmlElement
        Dim xmlPrograma As System.Xml.XmlElement
        Dim lstitem As ListViewItem

        lvLista.BeginUpdate()
        lvDiscursos.BeginUpdate()
        lvDiscursos.Items.Clear()

        xmlPrograma = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" & Fecha & "']")
        If Not xmlPrograma Is Nothing Then

            lblCantico.Text = "Cántico: " & xmlPrograma.GetAttribute("NUMERO")

            ' The attribute text is converted to Boolean, so it must hold a value such as "True"
            ' or "False".
            If xmlPrograma.GetAttribute("REPASO") Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Repaso"
            ElseIf xmlPrograma.GetAttribute("VISITA") Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Visita"
            Else
                lblEspecial.Visible = False
            End If

            For Each xmlAsign In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@FECHA='" & Fecha & "']")
                xmlPrograma = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[@ID='" & xmlAsign.GetAttribute("ID_PRO") & "' and @FECHA='" & xmlAsign.GetAttribute("FECHA") & "']")
                If Not xmlPrograma Is Nothing Then
                    lstitem = lvDiscursos.Items.Add(xmlAsign.GetAttribute("FECHA"))
                    lstitem.SubItems.Add(LoadDiscSiglas(xmlPrograma.GetAttribute("ID_DIS")))
                    lstitem.SubItems.Add(xmlAsign.GetAttribute("SALA"))
                    lstitem.SubItems.Add(LoadState(xmlAsign.GetAttribute("ID_ESTADO"), True))
                    lstitem.SubItems.Add(LoadStudent(xmlAsign.GetAttribute("ID_EST"), True))
                    lstitem.SubItems.Add(LoadStudent(xmlAsign.GetAttribute("ID_AYU"), True))
                    lstitem.SubItems.Add(xmlAsign.GetAttribute("ID_ASP"))
                    lstitem.SubItems.Add(xmlAsign.GetAttribute("ID_MAR"))
                    lstitem.SubItems.Add(IIf(xmlAsign.GetAttribute("ASIGNACION"), "X", ""))
                    lstitem.SubItems.Add(IIf(xmlAsign.GetAttribute("EJERCICIOS"), "X", ""))
                    lstitem.SubItems.Add(IIf(xmlAsign.GetAttribute("CONCLUSION"), "X", ""))
                    lstitem.SubItems.Add(xmlAsign.GetAttribute("TIEMPO"))
                    lstitem.SubItems.Add(xmlAsign.GetAttribute("COMENTARIO").Replace(vbCr, Nothing).Replace(vbLf, Nothing))
                    lstitem.SubItems.Add(xmlPrograma.GetAttribute("ID_DIS"))
                    lstitem.Selected = True
                End If
            Next

            btAgregar.Select()
        End If

        ' Sorts by column 2 and then by column 13 of this layout.
        LViewOrder(lvDiscursos, 2)
        LViewOrder(lvDiscursos, 13)
        lvLista.EndUpdate()
        lvDiscursos.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills lvDiscursos for one date and selects every row, so btAgregar can copy the whole week.
    ''' Fecha is the picker's short date string, so FECHA attributes in XML_SCHOOL must use the same
    ''' culture-dependent format or nothing matches. If no CANTICOS entry exists for the date, the
    ''' list stays empty and the labels keep their previous text.
    ''' </summary>
    Private Sub CargaDatos(ByVal Fecha As String)
        Dim xmlAsign As System.Xml.XmlElement
        Dim xmlCantico As System.Xml.XmlElement
        Dim lstItem As ListViewItem
        Dim oItem As System.Xml.XmlElement

        lvLista.BeginUpdate()
        lvDiscursos.BeginUpdate()
        lvDiscursos.Items.Clear()

        Try
            xmlCantico = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" & Fecha & "']")
            If Not xmlCantico Is Nothing Then
                lblCantico.Text = "Cántico: " & xmlCantico.GetAttribute("NUMERO")
                ' The song number is kept in the Tag so that every row can copy it into sub-item
                ' 12.
                lblCantico.Tag = xmlCantico.GetAttribute("NUMERO")

                If xmlCantico.GetAttribute("ORACION") <> "" Then
                    lblOracion.Text = "Oración: " & LoadStudent(xmlCantico.GetAttribute("ORACION"), True)
                    ' The Tag holds only the student name, without the "Oración: " prefix, because
                    ' the name is what goes into sub-item 15.
                    lblOracion.Tag = LoadStudent(xmlCantico.GetAttribute("ORACION"), True)
                Else
                    lblOracion.Text = "Oración: "
                    lblOracion.Tag = ""
                End If

                ' REPASO and VISITA are converted to Boolean, so an empty value raises an
                ' exception that the outer Catch reports. ASAMBLEA is checked for emptiness first,
                ' so a missing attribute falls through to the Else branch.
                If xmlCantico.GetAttribute("REPASO") Then
                    lblEspecial.Visible = True
                    lblEspecial.Text = "Repaso"
                ElseIf xmlCantico.GetAttribute("VISITA") Then
                    lblEspecial.Visible = True
                    lblEspecial.Text = "Visita"
                ElseIf xmlCantico.GetAttribute("ASAMBLEA") <> Nothing AndAlso xmlCantico.GetAttribute("ASAMBLEA") Then
                    lblEspecial.Visible = True
                    lblEspecial.Text = "Asamblea"
                Else
                    lblEspecial.Visible = False
                End If

                ' Each programme of the date yields one row per assignment whose ID_PRO and FECHA
                ' match it, so a programme with no assignments adds no row.
                For Each xmlAsign In XML_SCHOOL.DocumentElement.SelectNodes("PROGRAMAS/*[@FECHA='" & Fecha & "']")
                    For Each oItem In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@ID_PRO='" & xmlAsign.GetAttribute("ID") & "' and @FECHA='" & xmlAsign.GetAttribute("FECHA") & "']")

                        ' Sub-item layout: 0 date, 1 talk type, 2 room, 3 student, 4 title, 5
                        ' source, 6 aspect name, 7 frame name, 8 helper, 9 aspect ID, 10 frame ID,
                        ' 11 talk ID, 12 song, 13 visit, 14 review, 15 prayer. CrearPrograma reads
                        ' these exact positions.
                        lstItem = lvDiscursos.Items.Add(oItem.GetAttribute("FECHA"))
                        lstItem.SubItems.Add(LoadDiscType(xmlAsign.GetAttribute("ID_DIS"), True))
                        lstItem.SubItems.Add(oItem.GetAttribute("SALA"))
                        lstItem.SubItems.Add(LoadStudent(oItem.GetAttribute("ID_EST"), True))
                        lstItem.SubItems.Add(xmlAsign.GetAttribute("TITULO"))
                        lstItem.SubItems.Add(xmlAsign.GetAttribute("FUENTE"))
                        lstItem.SubItems.Add(LoadAspect(oItem.GetAttribute("ID_ASP"), True))
                        lstItem.SubItems.Add(LoadMarc(oItem.GetAttribute("ID_MAR"), True))
                        lstItem.SubItems.Add(LoadStudent(oItem.GetAttribute("ID_AYU"), True))
                        ' GetAttribute returns an empty string for a missing attribute, which
                        ' equals Nothing in a VB string comparison. A missing ID_ASP is therefore
                        ' stored as "0", and CrearPrograma turns "0" back into an empty string.
                        lstItem.SubItems.Add(IIf(oItem.GetAttribute("ID_ASP") = Nothing, "0", oItem.GetAttribute("ID_ASP")))
                        lstItem.SubItems.Add(IIf(oItem.GetAttribute("ID_MAR") = Nothing, "0", oItem.GetAttribute("ID_MAR")))
                        lstItem.SubItems.Add(xmlAsign.GetAttribute("ID_DIS"))
                        lstItem.SubItems.Add(lblCantico.Tag)
                        lstItem.SubItems.Add(xmlCantico.GetAttribute("VISITA"))
                        lstItem.SubItems.Add(xmlCantico.GetAttribute("REPASO"))
                        Try
                            If Not lblOracion.Tag Is Nothing Then
                                lstItem.SubItems.Add(lblOracion.Tag)
                            Else
                                lstItem.SubItems.Add("")
                            End If
                        Catch ex As Exception
                            MsgBox("Error agregando asignacion" & vbLf & ex.Message)
                        End Try

                        lstItem.Selected = True
                    Next
                Next

                btAgregar.Select()
            End If
        Catch ex As Exception
            MsgBox("CargaDatos" & vbLf & ex.Message)
        End Try

        lvLista.EndUpdate()
        lvDiscursos.EndUpdate()
    End Sub

    Private Sub LoadIcons()
        Me.btAgregar.Image = LoadImg(eImage.NextBlue)
        Me.btBorrar.Image = LoadImg(eImage.BackBlue)
        Me.btCerrar.Image = LoadImg(eImage.Close)
        Me.btImprimir.Image = LoadImg(eImage.PrintBlue)
        Me.btPreview.Image = LoadImg(eImage.View)
        Me.btAgregarMes.Image = LoadImg(eImage.CalendarBlue)
    End Sub

    ''' <summary>
    ''' Deletes only from the print list, after a Yes/No confirmation; the source data in XML_SCHOOL
    ''' is not changed.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim ticket As ListViewItem

        If lvLista.SelectedItems.Count > 0 Then
            If MessageBox.Show("¿Desea eliminar el (o los) registro(s) actual(es)?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                lvLista.BeginUpdate()
                For Each ticket In lvLista.SelectedItems
                    Me.lvLista.Items.Remove(ticket)
                    Me.lvLista.Refresh()
                Next
                lvLista.EndUpdate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clones every selected row, so the same assignment can be added twice. The list is then
    ''' sorted by date (column 0) with the room (column 2) passed as the second column, and focus
    ''' returns to the date picker for the next week.
    ''' </summary>
    Private Sub btAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        Dim ticket As ListViewItem

        For Each ticket In lvDiscursos.SelectedItems
            lvLista.Items.Add(ticket.Clone)
        Next

        LViewOrder(Me.lvLista, 0, 2, SortOrder.Ascending)
        dtFecha.Select()
    End Sub

    ''' <summary>
    ''' bPrint only controls the printer confirmation dialog; both print and preview go on to build
    ''' the document and show the HTML. An empty lvLista stops the process before the wait dialog
    ''' opens.
    ''' </summary>
    Private Sub ImprimirPrograma(Optional ByVal bPrint As Boolean = False)
        If lvLista.Items.Count = 0 Then
            MessageBox.Show("Debe agregar al menos una asignación para realizar la impresión", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf bPrint Then
            If MessageBox.Show("Ha decidido realizar la impresión del programa de la escuela." _
                           & vbLf + vbLf _
                           & "Asegurece de que la impresora (default) se encuentra encendida" + vbLf _
                           & "y de que tiene papel.", _
                           Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Try
            ' The wait dialog opened here is closed by GenerarPrograma on both its success and
            ' failure paths, or by the Catch below.
            InitWait()
            Wait("Transfiriendo datos del programa", eWaitType.Progress)
            CrearPrograma()
            GenerarPrograma()
        Catch ex As Exception
            CloseWait()
            MessageBox.Show("Ocurrió un error en el proceso de impresión:" & vbLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GenerarPrograma()
        Try
            Dim oProg As Library.dormevanReportForRooms
            Dim str As String
            oProg = New Library.dormevanReportForRooms()
            ' A null or empty string from CreateProgram counts as failure and is reported without
            ' showing anything.
            str = oProg.CreateProgram(xmlPrograma.DocumentElement)

            CloseWait()
            If str <> Nothing Then
                ShowHtml(str)
            Else
                MessageBox.Show("Ha ocurrido un error al generar el reporte", "Reportes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            CloseWait()
            MessageBox.Show("Ha ocurrido un error al generar el reporte" & vbLf & ex.Message, "Reportes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Turns lvLista into a PROGRAMA document with one SEMANA per distinct date. Song, visit,
    ''' review and prayer attributes come from the first row seen for that date. For example, three
    ''' rows where two share a date give two SEMANA elements, the first holding two ASIGNACION
    ''' children. Any runtime error shows a message and exits, and GenerarPrograma still runs on
    ''' whatever was built up to that point.
    ''' </summary>
    Private Sub CrearPrograma()
        On Error GoTo Err_Func
        Dim ticket As ListViewItem
        Dim xmlItem As System.Xml.XmlElement
        Dim xmlMain As System.Xml.XmlElement

        xmlPrograma = New System.Xml.XmlDocument
        xmlPrograma.AppendChild(xmlPrograma.CreateElement("PROGRAMA"))
        If bCongregationInTitle Then
            xmlPrograma.DocumentElement.SetAttribute("TITULO", sCongregation & "</br>" & sProgramTitle)
        Else
            xmlPrograma.DocumentElement.SetAttribute("TITULO", sProgramTitle)
        End If

        ' Named from the month and year spinners, not from the dates in the list.
        xmlPrograma.DocumentElement.SetAttribute("NOMBRE_EXCEL", MonthName(nudMesActual.Value) & " " & nudAnnoActual.Value.ToString)

        For Each ticket In lvLista.Items
            ' Looks for an existing week with this row's date so that later rows of the same date
            ' are added to that week instead of opening a new one.
            xmlMain = xmlPrograma.DocumentElement.SelectSingleNode("*[@FECHA='" & ticket.Text & "']")
            If xmlMain Is Nothing Then
                xmlMain = xmlPrograma.CreateElement("SEMANA")
                xmlMain.SetAttribute("FECHA", ticket.Text)
                xmlMain.SetAttribute("CANTICO", ticket.SubItems(12).Text)
                xmlMain.SetAttribute("VISITA", ticket.SubItems(13).Text)
                xmlMain.SetAttribute("REPASO", ticket.SubItems(14).Text)
                xmlMain.SetAttribute("ORACION", ticket.SubItems(15).Text)
                xmlPrograma.DocumentElement.AppendChild(xmlMain)
            End If

            xmlItem = xmlPrograma.CreateElement("ASIGNACION")
            xmlItem.SetAttribute("ID_DIS", ticket.SubItems(11).Text)
            xmlItem.SetAttribute("SALA", ticket.SubItems(2).Text)
            ' "0" is what CargaDatos stores for a missing aspect or frame ID, so it is written
            ' back out as an empty attribute.
            xmlItem.SetAttribute("ASPECTO", IIf(ticket.SubItems(9).Text = "0", "", ticket.SubItems(9).Text))
            xmlItem.SetAttribute("MARCO", IIf(ticket.SubItems(10).Text = "0", "", ticket.SubItems(10).Text))
            xmlItem.SetAttribute("ESTUDIANTE", ticket.SubItems(3).Text)
            xmlItem.SetAttribute("AYUDANTE", ticket.SubItems(8).Text)
            xmlItem.SetAttribute("TITULO", ticket.SubItems(4).Text)
            xmlItem.SetAttribute("FUENTE", ticket.SubItems(5).Text)


            xmlMain.AppendChild(xmlItem)
        Next
Err_Sub:
        Exit Sub
Err_Func:
        MsgBox(Err.Number & vbCrLf & Err.Description)
        Resume Err_Sub
    End Sub

    ''' <summary>
    ''' A click on the date column passes 2 as the second column, matching the sort that btAgregar
    ''' applies.
    ''' </summary>
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        If e.Column = 0 Then
            LViewOrder(lvLista, e.Column, 2)
        Else
            LViewOrder(lvLista, e.Column)
        End If
    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Call ImprimirPrograma(True)
    End Sub

    Private Sub btPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Call ImprimirPrograma()
    End Sub

    ''' <summary>
    ''' Replaces the print list with every school day of the month and year chosen in the spinners.
    ''' Each day is set into dtFecha, whose change event reloads lvDiscursos with all rows selected,
    ''' and btAgregar then copies those rows. This relies on ValueChanged firing, which happens only
    ''' when the new date differs from the picker's current value.
    ''' </summary>
    Private Sub btAgregarMes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAgregarMes.Click
        Dim oDays As System.Xml.XmlElement
        Dim oDay As System.Xml.XmlElement

        lvDiscursos.BeginUpdate()
        lvLista.BeginUpdate()
        InitWait()
        Wait("Agregando partes del mes")
        lvLista.Items.Clear()

        ' TotalDays returns an element whose children each carry a DATE attribute that CDate can
        ' parse.
        oDays = TotalDays(dSchoolDay, nudAnnoActual.Value, nudMesActual.Value)
        For Each oDay In oDays.ChildNodes
            dtFecha.Value = CDate(oDay.GetAttribute("DATE"))
            btAgregar_Click(Nothing, Nothing)
        Next

        ' Ends the outer update blocks opened at the start; the BeginUpdate/EndUpdate pairs inside
        ' CargaDatos nest within them.
        lvDiscursos.EndUpdate()
        lvLista.EndUpdate()
        CloseWait()
    End Sub

End Class
