''' <summary>
''' Lists the school assignments for the chosen date and room so they can be graded, and prints them
''' as a report. Changing the date picker or the room combo reloads the list from the shared school
''' XML. Rows removed with the delete button drop out of the list only, so they are left out of the
''' printout. Printing runs in a fixed order: CrearPrograma turns the list rows into the xmlPrograma
''' document, then GenerarPrograma hands that document to the report class and shows the resulting
''' HTML file.
''' </summary>
Public Class frmPrintPCalificar

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        Library.modFunction.TouchAjust(Me) : Library.modFunction.AddSoundEvent(Me)
        ' ValueChanged fires only when the value really changes. When it does, CargaDatos runs
        ' before the room combo has been filled; SelectedIndex is then -1, so no room filter is
        ' applied.
        dtFecha.Value = Library.modFunction.NearWeekDay(Now, Library.modFunction.dSchoolDay)
    End Sub

    ''' <summary>
    ''' Built by CrearPrograma and read by GenerarPrograma, so it must be rebuilt before each
    ''' report.
    ''' </summary>
    Private xmlPrograma As Xml.XmlDocument


    Private Sub frmPrintProg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Library.modFunction.TouchFull(Me)
        Call LoadIcons()
        dtFecha.Value = Library.modFunction.NearWeekDay(Now, Library.modFunction.dSchoolDay)
        ' Filling the combo may raise SelectedIndexChanged, which reloads the list for the chosen
        ' room.
        Library.modFunction.LoadSalas(cboSala)
    End Sub

    Private Sub dtFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        Try
            CargaDatos()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboSala_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSala.SelectedIndexChanged
        CargaDatos()
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub CargaDatos()
        ' The short date string is compared literally with the FECHA attributes, so stored dates
        ' must use the same short-date format as the current culture.
        Dim dSel As String = dtFecha.Value.ToShortDateString, lvItem As ListViewItem
        Dim sFilter As String = "" 'filtro para xpath
        Dim xmlAsigna As Xml.XmlElement, xmlTitulo As Xml.XmlElement, xmlSemana As Xml.XmlElement
        ' Item 0 is "Todas" (no filter); item n is room n.
        If cboSala.SelectedIndex > 0 Then sFilter = " and @SALA='" & cboSala.SelectedIndex.ToString & "'"

        lvLista.BeginUpdate() : lvLista.Items.Clear()
        Try
            ' The week's CANTICOS entry acts as a gate: without one for this date, the list stays
            ' empty even if programs exist.
            xmlSemana = Library.modFunction.XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" & dSel & "']")
            If Not xmlSemana Is Nothing Then
                For Each xmlTitulo In Library.modFunction.XML_SCHOOL.DocumentElement.SelectNodes("PROGRAMAS/*[@FECHA='" & dSel & "']")
                    ' Assignments are joined to their program by ID_PRO and the same date, plus
                    ' the optional room condition.
                    For Each xmlAsigna In Library.modFunction.XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@ID_PRO='" & xmlTitulo.GetAttribute("ID") & "' and @FECHA='" & xmlTitulo.GetAttribute("FECHA") & "' " & sFilter & " ]")
                        ' Column order is fixed: 0 date, 1 part type, 2 room, 3 student, 4 title,
                        ' 5 source, 6 aspect, 7 marc, 8 helper, 9 raw ID_ASP, 10 raw ID_MAR, 11
                        ' ID_DIS. CrearPrograma reads the columns by these indexes.
                        lvItem = lvLista.Items.Add(xmlAsigna.GetAttribute("FECHA"))
                        lvItem.SubItems.Add(Library.modFunction.LoadDiscType(xmlTitulo.GetAttribute("ID_DIS"), True))
                        lvItem.SubItems.Add(xmlAsigna.GetAttribute("SALA"))
                        lvItem.SubItems.Add(Library.modFunction.LoadStudent(xmlAsigna.GetAttribute("ID_EST"), True))
                        lvItem.SubItems.Add(xmlTitulo.GetAttribute("TITULO"))
                        lvItem.SubItems.Add(xmlTitulo.GetAttribute("FUENTE"))
                        lvItem.SubItems.Add(Library.modFunction.LoadAspect(xmlAsigna.GetAttribute("ID_ASP"), True))
                        lvItem.SubItems.Add(Library.modFunction.LoadMarc(xmlAsigna.GetAttribute("ID_MAR"), True))
                        lvItem.SubItems.Add(Library.modFunction.LoadStudent(xmlAsigna.GetAttribute("ID_AYU"), True))
                        ' A missing attribute comes back as an empty string, which equals Nothing
                        ' in a VB string comparison, so it is stored as "0". For example, an
                        ' assignment with no ID_ASP gets "0" in column 9.
                        lvItem.SubItems.Add(IIf(xmlAsigna.GetAttribute("ID_ASP") = Nothing, "0", xmlAsigna.GetAttribute("ID_ASP")))
                        lvItem.SubItems.Add(IIf(xmlAsigna.GetAttribute("ID_MAR") = Nothing, "0", xmlAsigna.GetAttribute("ID_MAR")))
                        lvItem.SubItems.Add(xmlTitulo.GetAttribute("ID_DIS"))
                    Next
                Next
            End If
        Catch ex As Exception
            MsgBox("CargaDatos" & vbLf & ex.Message)
        End Try
        ' Called outside the Try, so the list is unfrozen even after an error.
        lvLista.EndUpdate()
    End Sub

    Private Sub LoadIcons()
        btBorrar.Image = Library.modFunction.LoadImg(Library.modFunction.eImage.dDelete)
        btCerrar.Image = Library.modFunction.LoadImg(Library.modFunction.eImage.dClose)
        btPreview.Image = Library.modFunction.LoadImg(Library.modFunction.eImage.dPrint)
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim ilf As ListViewItem

        If lvLista.SelectedItems.Count > 0 AndAlso MessageBox.Show("¿Desea eliminar el (o los) registro(s) actual(es)?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            lvLista.BeginUpdate()
            ' Only the view changes; XML_SCHOOL is untouched, so reloading brings the removed rows
            ' back.
            For Each ilf In lvLista.SelectedItems
                lvLista.Items.Remove(ilf)
                lvLista.Refresh()
            Next
            lvLista.EndUpdate()
        End If
    End Sub


    Private Sub ImprimirPrograma()
        ' Stops before the wait window opens, so there is nothing to close on this path.
        If lvLista.Items.Count = 0 Then
            MessageBox.Show("Debe agregar al menos una asignación para realizar la impresión", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Return
        End If
        Try
            Library.modFunction.InitWait()
            Library.modFunction.Wait("Transfiriendo datos del programa", Library.modFunction.eWaitType.dProgram)
            ' GenerarPrograma closes the wait window on its own paths. The Catch here closes it
            ' when the exception escapes from this block.
            CrearPrograma() : GenerarPrograma()
        Catch ex As Exception
            Library.modFunction.CloseWait()
            MessageBox.Show("Ocurrió un error en el proceso de impresión:" & vbLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GenerarPrograma()
        Try
            Dim cPrint As Library.dormevanReportGrade, htmlFile As String
            ' The points checkbox is passed to the report constructor.
            cPrint = New Library.dormevanReportGrade(ckPoints.Checked)
            htmlFile = cPrint.CreateProgram(xmlPrograma.DocumentElement)

            Library.modFunction.CloseWait()
            ' A Nothing or empty file name both count as failure.
            If htmlFile <> Nothing Then
                Library.modFunction.ShowHtml(htmlFile)
            Else
                MessageBox.Show("Ha ocurrido un error al generar el reporte", "Reportes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Library.modFunction.CloseWait()
            MessageBox.Show("Ha ocurrido un error al generar el reporte" & vbLf & ex.Message, "Reportes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CrearPrograma()

        ' Any error jumps to the label at the end and leaves quietly, keeping whatever part of
        ' xmlPrograma was built so far.
        On Error GoTo ER_Renamed

        Dim lvItem As ListViewItem, xmlSemana As Xml.XmlElement, xmlAsigna As Xml.XmlElement

        xmlPrograma = New Xml.XmlDocument
        xmlPrograma.AppendChild(xmlPrograma.CreateElement("PROGRAMA"))
        xmlPrograma.DocumentElement.SetAttribute("TITULO", "CALIFICACION DE ASIGNACIONES DE LA ESCUELA")
        xmlPrograma.DocumentElement.SetAttribute("FECHA", dtFecha.Value.ToShortDateString)
        ' The room shown in the combo ("Todas" or its number) heads the sheet.
        xmlPrograma.DocumentElement.SetAttribute("SALA", cboSala.Text)

        For Each lvItem In lvLista.Items
            ' Rows are grouped under one SEMANA per distinct date text. Since every row comes from
            ' the selected date, this normally yields a single SEMANA holding all rows.
            xmlSemana = xmlPrograma.DocumentElement.SelectSingleNode("*[@FECHA='" & lvItem.Text & "']")
            If xmlSemana Is Nothing Then
                xmlSemana = xmlPrograma.CreateElement("SEMANA") : xmlPrograma.DocumentElement.AppendChild(xmlSemana) : xmlSemana.SetAttribute("FECHA", lvItem.Text)
            End If
            xmlAsigna = xmlPrograma.CreateElement("ASIGNACION")
            xmlAsigna.SetAttribute("ID_DIS", lvItem.SubItems(11).Text)
            xmlAsigna.SetAttribute("SALA", lvItem.SubItems(2).Text)
            xmlAsigna.SetAttribute("PARTE", lvItem.SubItems(1).Text)
            ' "0" stands for no aspect and is written as an empty attribute.
            xmlAsigna.SetAttribute("ASPECTO", IIf(lvItem.SubItems(9).Text = "0", "", lvItem.SubItems(9).Text))
            ' The marc id is joined with its loaded text, for example "3 - " followed by column 7;
            ' "0" gives an empty attribute.
            xmlAsigna.SetAttribute("MARCO", IIf(lvItem.SubItems(10).Text = "0", "", lvItem.SubItems(10).Text & " - " & lvItem.SubItems(7).Text))
            xmlAsigna.SetAttribute("ESTUDIANTE", lvItem.SubItems(3).Text)
            xmlAsigna.SetAttribute("AYUDANTE", lvItem.SubItems(8).Text)
            xmlAsigna.SetAttribute("TITULO", lvItem.SubItems(4).Text)
            xmlAsigna.SetAttribute("FUENTE", lvItem.SubItems(5).Text)
            xmlSemana.AppendChild(xmlAsigna)
        Next
        Exit Sub
ER_Renamed:
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        Select Case e.Column
            ' The first column (the date) is sorted with the dNumChars compare type; every other
            ' column uses LViewOrder's default.
            Case 0 : Library.modFunction.LViewOrder(lvLista, e.Column, Library.ListViewColumnSort.TipoCompare.dNumChars)
            Case Else : Library.modFunction.LViewOrder(lvLista, e.Column)
        End Select
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        ImprimirPrograma()
    End Sub
End Class
