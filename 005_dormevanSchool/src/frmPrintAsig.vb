' Builds a list of school assignment sheets and prints it, either to the default printer through
' ImprimirAsignacion or as an HTML page shown in frmHTML. Choosing a date in dtFecha reloads
' lvDiscursos from XML_SCHOOL with that date's assignments. Rows are copied into lvLista one date
' at a time or a whole month at a time, and can be pruned, re-sorted, exported to an XML file and
' read back. Every lvLista row uses one fixed column layout, with the student id kept in Tag. The
' printing, export and import code all read columns by position, so that layout must not change.
Imports System.Xml
Imports dormevan.Library
Imports dormevan.Library.modFunction
Imports dormevan.Library.ListViewColumnSort

Public Class frmPrintAsig

    Public Sub New()

        InitializeComponent()
        TouchAjust(Me)
        AddSoundEvent(Me)
        ' Because the handler is wired through Handles, setting Value here may already run
        ' CargaDatos before the form is loaded.
        dtFecha.Value = NearWeekDay(Now, dSchoolDay)
    End Sub

#Region " Procedimientos Generales "

    Private Sub frmPrintAsig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
        LoadIcons()
        ' Called directly because ValueChanged does not fire when the constructor's value is
        ' unchanged, and lvDiscursos must be filled on first show.
        dtFecha_ValueChanged(sender, e)
        ' These defaults give the month and year that btAgregarMes_Click loads.
        nudMesActual.Value = Now.Month
        nudAnnoActual.Value = Now.Year
    End Sub

    Private Sub dtFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        ' The short date string is culture dependent, and CargaDatos matches it literally against
        ' FECHA attributes, so stored dates must use the same format.
        Call CargaDatos(dtFecha.Value.ToShortDateString)
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Prints every row in lvLista, not only the selected ones. The physical printer path also
    ''' shows each row's extra text afterwards; the HTML path builds a single report page instead.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim frm As frmTextoAdicional
        Dim nIdEst As Integer = 0

        ' An empty list stops here before any printer prompt. The reminder to load the paper is
        ' shown only for real printing.
        If lvLista.Items.Count = 0 Then
            MessageBox.Show("Debe seleccionar al menos una asignación para realizar la impresión", Me.Text, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf Not bPrintToHTML Then
            If MessageBox.Show("Ha decidido realizar la impresión de una o más hojas de asignación." & _
               Chr(10) & Chr(10) & "Asegurece de que la impresora (default) se encuentra encendida" & _
                Chr(10) & "y de que las hojas están correctamente colocadas" & Chr(10) & Chr(10) & Chr(10) & "(Debe colocarlas de forma que el texto quede de cabeza y de frente a la impresión).", _
                Me.Text, MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Information) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Try
            InitWait()
            If Not bPrintToHTML Then
                Wait("Imprimiendo asignaciones", eWaitType.Assigments)
                lvLista.BeginUpdate()
                With lvLista

                    For Each Item As ListViewItem In .Items

                        ' Each processed row is left selected, so after printing a click on
                        ' btBorrar removes the whole list.
                        Item.Selected = True
                        ' An empty Tag (no ID_EST) compares equal to Nothing and gives id 0.
                        If Item.Tag <> Nothing Then
                            nIdEst = CInt(Item.Tag)
                        Else
                            nIdEst = 0
                        End If

                        ' Rows for the student whose id equals nIdSupEsc are skipped unless
                        ' bPrintSubEsc is set. The same test appears in both later loops.
                        If nIdEst <> nIdSupEsc OrElse bPrintSubEsc Then
                            ' Argument order is by column index: 12 acronym, 2 room (must parse as
                            ' an integer, or the Catch runs), 3 student, 8 helper, 5 source, 4
                            ' title, 11 and 10 ids, 9 message, and column 14 "X" becomes True. A
                            ' False result stops printing at that row, but the extra-text loop
                            ' below still runs over all rows.
                            If Not ImprimirAsignacion(CDate(Item.Text), _
                                Item.SubItems(12).Text, CInt(Item.SubItems(2).Text), _
                                Item.SubItems(3).Text, Item.SubItems(8).Text, _
                                Item.SubItems(5).Text, Item.SubItems(4).Text, CInt(Item.SubItems(11).Text), _
                                CInt(Item.SubItems(10).Text), Item.SubItems(9).Text, _
                                CBool(IIf(Item.SubItems(14).Text = "X", True, False))) Then Exit For
                        End If
                        ReleaseMemmory()
                    Next

                End With
                CloseWait()


                ' Runs only after every sheet is printed, so the extra-text dialogs come one at a
                ' time, in list order, each modal.
                For Each Item As ListViewItem In lvLista.Items
                    Item.Selected = True
                    If Item.Tag <> Nothing Then nIdEst = CInt(Item.Tag) Else nIdEst = 0
                    ' Only rows that passed the student filter and have a non-empty column 15 open
                    ' a dialog. The dialog also shows the date and the student name.
                    If (nIdEst <> nIdSupEsc OrElse bPrintSubEsc) AndAlso Item.SubItems(15).Text <> Nothing Then
                        frm = New frmTextoAdicional
                        frm.Texto = Item.SubItems(15).Text
                        frm.Informacion = Item.Text & " " & Item.SubItems(3).Text
                        frm.ShowDialog()
                        frm.Dispose()
                    End If
                    ReleaseMemmory()
                Next
                lvLista.EndUpdate()

                If Not frm Is Nothing Then frm.Dispose()

            Else

                Wait("Generando hojas de asignacón", eWaitType.Assigments)

                ' In HTML mode one image is produced per eligible row and collected in list order.
                ' CreateReport then turns the whole collection into one HTML string.
                Dim ToImage As New PrintToImage

                Dim Report As dormevanAssigmentReport

                Dim HtmlData As String

                Dim Collection As New Collection

                lvLista.BeginUpdate()

                With lvLista

                    For Each Item As ListViewItem In .Items

                        Item.Selected = True

                        If Item.Tag <> Nothing Then
                            nIdEst = CInt(Item.Tag)
                        Else
                            nIdEst = 0
                        End If

                        If nIdEst <> nIdSupEsc OrElse bPrintSubEsc Then

                            ' Same arguments and the same column mapping as the ImprimirAsignacion
                            ' call, so both outputs read the row identically.
                            Collection.Add(ToImage.PrintImage(CDate(Item.Text), _
                                            Item.SubItems(12).Text, CInt(Item.SubItems(2).Text), _
                                            Item.SubItems(3).Text, Item.SubItems(8).Text, _
                                            Item.SubItems(5).Text, Item.SubItems(4).Text, _
                                            CInt(Item.SubItems(11).Text), CInt(Item.SubItems(10).Text), _
                                            Item.SubItems(9).Text, CBool(IIf(Item.SubItems(14).Text = "X", True, False))))

                        End If

                        ReleaseMemmory()
                    Next
                End With

                Wait("Generando página de impresión", eWaitType.Assigments)

                Report = New dormevanAssigmentReport

                HtmlData = Report.CreateReport(Collection)

                ' The HTML window is shown non-modally, so this method returns while it stays
                ' open.
                Dim Form As New frmHTML(HtmlData)

                Form.Show()

                lvLista.EndUpdate()

            End If
            ReleaseMemmory()
            CloseWait()
        Catch ex As Exception

            ' Any conversion or printing error ends up here. It unfreezes the list, closes the
            ' wait window and reports the message. Rows already printed stay printed.
            ReleaseMemmory()
            lvLista.EndUpdate()
            CloseWait()
            MessageBox.Show("Ocurrió un error en la Impresión: " & _
                Chr(10) & ex.Message & Chr(10) & Chr(10) & _
                "Revise lo que ocurrió antes de volver a intentar. Gracias.", Me.Text, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lvDiscursos_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvDiscursos.DoubleClick
        Call btAgregar_Click(sender, e)
    End Sub

#End Region

#Region " Procedimientos Y Funciones Locales "

    ''' <summary>
    ''' Rebuilds lvDiscursos for one date. The assignments are read only when a CANTICOS entry
    ''' exists for that date. Otherwise the list stays empty, and lblCantico and lblEspecial keep
    ''' their earlier text.
    ''' </summary>
    Private Sub CargaDatos(ByVal Fecha As String)

        Dim itmData As ListViewItem
        Dim xmlCanNode As XmlElement
        Dim xmlProNode As XmlElement
        Dim xmlAsigNode As XmlElement

        lvLista.BeginUpdate()
        lvDiscursos.BeginUpdate()
        lvDiscursos.Items.Clear()

        xmlCanNode = XML_SCHOOL.DocumentElement.SelectSingleNode( _
                    "CANTICOS/*[@FECHA='" & Fecha & "']")

        If Not xmlCanNode Is Nothing Then

            lblCantico.Text = "Cántico: " & xmlCanNode.GetAttribute("NUMERO")

            ' REPASO is checked first, then VISITA, then ASAMBLEA. Only ASAMBLEA may be missing,
            ' and a missing ASAMBLEA counts as false.
            If CBool(xmlCanNode.GetAttribute("REPASO")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Repaso"
            ElseIf CBool(xmlCanNode.GetAttribute("VISITA")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Visita"
            ElseIf xmlCanNode.GetAttribute("ASAMBLEA") <> Nothing AndAlso _
                CBool(xmlCanNode.GetAttribute("ASAMBLEA")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Asamblea"
            Else
                lblEspecial.Text = Nothing
                lblEspecial.Visible = False
            End If

            ' Each ASIGNACIONES element for the date is joined to its PROGRAMAS element by ID_PRO
            ' and FECHA. An assignment with no matching program is left out.
            For Each xmlAsigNode In XML_SCHOOL.DocumentElement.SelectNodes( _
                                    "ASIGNACIONES/*[@FECHA='" & Fecha & "']")

                xmlProNode = XML_SCHOOL.DocumentElement.SelectSingleNode( _
                                    "PROGRAMAS/*[@ID='" & xmlAsigNode.GetAttribute("ID_PRO") & _
                                        "' and @FECHA='" & xmlAsigNode.GetAttribute("FECHA") & "']")

                If Not xmlProNode Is Nothing Then

                    ' Column layout: 0 date, 1 talk type, 2 room, 3 student, 4 title, 5 source, 6
                    ' aspect, 7 mark, 8 helper (with phone when bPrintPhone is set), 9 message, 10
                    ' aspect id, 11 mark id, 12 acronym, 13 delivered "X", 14 visit "X", 15 extra
                    ' text.
                    itmData = lvDiscursos.Items.Add(xmlAsigNode.GetAttribute("FECHA"))
                    itmData.Tag = xmlAsigNode.GetAttribute("ID_EST")
                    itmData.SubItems.Add(LoadDiscType(xmlProNode.GetAttribute("ID_DIS"), True))
                    itmData.SubItems.Add(xmlAsigNode.GetAttribute("SALA"))
                    itmData.SubItems.Add(LoadStudent(xmlAsigNode.GetAttribute("ID_EST"), True))
                    itmData.SubItems.Add(xmlProNode.GetAttribute("TITULO"))
                    itmData.SubItems.Add(xmlProNode.GetAttribute("FUENTE"))
                    itmData.SubItems.Add(LoadAspect(xmlAsigNode.GetAttribute("ID_ASP"), True))
                    itmData.SubItems.Add(LoadMarc(xmlAsigNode.GetAttribute("ID_MAR"), True))
                    If bPrintPhone Then
                        itmData.SubItems.Add( _
                                LoadStudent(xmlAsigNode.GetAttribute("ID_AYU"), True) & " " & _
                                LoadStudentPhone(xmlAsigNode.GetAttribute("ID_AYU")))
                    Else
                        itmData.SubItems.Add(LoadStudent(xmlAsigNode.GetAttribute("ID_AYU"), True))
                    End If
                    itmData.SubItems.Add(xmlAsigNode.GetAttribute("MENSAJE"))
                    ' A missing id becomes "0" so that the later CInt in printing does not fail on
                    ' an empty string.
                    itmData.SubItems.Add(IIf(xmlAsigNode.GetAttribute("ID_ASP") = Nothing, "0", xmlAsigNode.GetAttribute("ID_ASP")))
                    itmData.SubItems.Add(IIf(xmlAsigNode.GetAttribute("ID_MAR") = Nothing, "0", xmlAsigNode.GetAttribute("ID_MAR")))
                    itmData.SubItems.Add(LoadDiscSiglas(xmlProNode.GetAttribute("ID_DIS")))

                    itmData.SubItems.Add(IIf(CBool(xmlAsigNode.GetAttribute("ENTREGADA")), "X", ""))
                    ' The visit flag comes from the label set above for the date, so that label
                    ' logic must run before this loop.
                    If lblEspecial.Text = "Visita" Then
                        itmData.SubItems.Add("X")
                    Else
                        itmData.SubItems.Add("")
                    End If
                    itmData.SubItems.Add(xmlAsigNode.GetAttribute("TEXTO_AD"))

                    ' Every loaded row starts selected, so btAgregar_Click copies the whole date
                    ' unless the user deselects rows.
                    itmData.Selected = True
                    ' Rows not yet delivered are highlighted. Column 13 holds the same fact as "X"
                    ' or "".
                    If Not CBool(xmlAsigNode.GetAttribute("ENTREGADA")) Then itmData.BackColor = ColorNoEntregada

                End If
                ReleaseMemmory()
            Next
            btAgregar.Select()
        End If

        lvLista.EndUpdate()
        lvDiscursos.EndUpdate()
    End Sub

    Private Sub LoadIcons()
        btAgregar.Image = LoadImg(eImage.Add)
        btBorrar.Image = LoadImg(eImage.Remove)
        btCerrar.Image = LoadImg(eImage.Close)
        btImprimir.Image = LoadImg(eImage.Print)
        btTextoAdicional.Image = LoadImg(eImage.TextAdds)
        btAgregarMes.Image = LoadImg(eImage.AddMonth)
        btEntrega.Image = LoadImg(eImage.Entregar)
        btSoloSinEntregar.Image = LoadImg(eImage.Visit)
        ReleaseMemmory()
    End Sub

#End Region

    ''' <summary>
    ''' Removes only the selected rows after a confirmation. The total label is refreshed even when
    ''' nothing is removed.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 AndAlso _
            MessageBox.Show("¿Desea eliminar el (o los) registro(s) actual(es)?", _
            Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            lvLista.BeginUpdate()
            For Each ItmX As ListViewItem In lvLista.SelectedItems()
                lvLista.Items.Remove(ItmX)
                lvLista.Refresh()
            Next
            lvLista.EndUpdate()
        End If
        lblTotal.Text = "(" & lvLista.Items.Count.ToString & " hojas)"
    End Sub

    ''' <summary>
    ''' Copies the selected rows of lvDiscursos into lvLista as clones. No duplicate check is made,
    ''' so adding a date twice gives two sheets per assignment.
    ''' </summary>
    Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
        Dim itmData As ListViewItem

        Try
            lvLista.BeginUpdate()
            For Each itmData In lvDiscursos.SelectedItems()
                lvLista.Items.Add(itmData.Clone)
            Next
            ReleaseMemmory()

            ' After each add the list is re-sorted by column 0 compared as dates, ascending.
            LViewOrder(lvLista, 0, TipoCompare.Fecha, SortOrder.Ascending)

            lvLista.EndUpdate()

            lblTotal.Text = "(" & lvLista.Items.Count.ToString & " hojas)"
            dtFecha.Select()

        Catch ex As Exception
            lvLista.EndUpdate()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves dtFecha through each school day of the chosen month and year. Each change reloads
    ''' lvDiscursos through ValueChanged, and btAgregar_Click then appends all of that day's rows.
    ''' </summary>
    Private Sub btAgregarMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregarMes.Click
        Dim xmlAsig As XmlElement
        Dim xmlNode As XmlElement

        lvDiscursos.BeginUpdate()
        lvLista.BeginUpdate()

        ' Clearing is optional and the default answer is No, so by default the month is appended
        ' to what is already listed.
        If lvLista.Items.Count > 0 AndAlso MessageBox.Show("¿Desea limpiar la lista ya agregada?", Me.Text, _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            lvLista.Items.Clear()

        End If

        Call InitWait()
        Call Wait("Cargando asignaciones del mes")

        ' TotalDays returns an element whose children carry a DATE attribute. Only those dates are
        ' visited.
        xmlAsig = TotalDays(dSchoolDay, CType(nudAnnoActual.Value, Integer), CType(nudMesActual.Value, Integer))
        For Each xmlNode In xmlAsig.ChildNodes
            ' If the date equals the current value, ValueChanged does not fire. lvDiscursos then
            ' keeps its current rows and current selection, and those are what gets added.
            dtFecha.Value = CDate(xmlNode.GetAttribute("DATE"))
            Call btAgregar_Click(Nothing, Nothing)
        Next

        ReleaseMemmory()

        lvDiscursos.EndUpdate()
        lvLista.EndUpdate()
        Call CloseWait()
    End Sub

    ''' <summary>
    ''' Column 0 sorts as dates and every other column sorts as text.
    ''' </summary>
    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        If e.Column = 0 Then
            LViewOrder(lvLista, e.Column, TipoCompare.Fecha, SortOrder.None)
        Else
            LViewOrder(lvLista, e.Column, TipoCompare.Texto, SortOrder.None)
        End If
    End Sub

    ''' <summary>
    ''' Opens the delivery form as a non-modal child of the same MDI parent. This list is not
    ''' refreshed when that form makes changes.
    ''' </summary>
    Private Sub btEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEntrega.Click
        Dim Frm As New frmEntregaAsig
        Frm.MdiParent = Me.MdiParent
        Frm.Show()
    End Sub

    ''' <summary>
    ''' Keeps only the rows not yet delivered, by removing every row whose column 13 is non-empty.
    ''' </summary>
    Private Sub btSoloSinEntregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSoloSinEntregar.Click
        lvLista.BeginUpdate()
        ' Iterating over an ArrayList copy lets rows be removed from lvLista.Items without
        ' breaking the enumeration.
        For Each Item As ListViewItem In New ArrayList(lvLista.Items)
            If Item.SubItems(13).Text <> "" Then
                lvLista.Items.Remove(Item)
            End If
        Next
        ReleaseMemmory()
        lvLista.EndUpdate()
        lblTotal.Text = "(" & lvLista.Items.Count.ToString & " hojas)"
    End Sub

    ''' <summary>
    ''' Opens the extra-text dialog on its own, without passing any row's text.
    ''' </summary>
    Private Sub btTextoAdicional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTextoAdicional.Click
        Dim frm As New frmTextoAdicional
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Exports lvLista as a LISTADO document with one ASIGNACION element per row. The attributes
    ''' mirror the columns, so btLeerXML_Click can rebuild the rows in the same order.
    ''' </summary>
    Private Sub btGuardarXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardarXML.Click
        Dim xmlDoc As New Xml.XmlDocument

        xmlDoc.AppendChild(xmlDoc.CreateElement("LISTADO"))

        For Each Item As ListViewItem In lvLista.Items

            Dim xmlAsigElem As XmlElement
            xmlAsigElem = xmlDoc.CreateElement("ASIGNACION")

            xmlAsigElem.SetAttribute("FECHA", Item.Text)
            ' ID_EST is taken from Tag, not from a column.
            xmlAsigElem.SetAttribute("ID_EST", CType(Item.Tag, String))
            xmlAsigElem.SetAttribute("NOM_DIS", Item.SubItems(1).Text)
            xmlAsigElem.SetAttribute("SALA", Item.SubItems(2).Text)
            xmlAsigElem.SetAttribute("NOM_EST", Item.SubItems(3).Text)
            xmlAsigElem.SetAttribute("TITULO", Item.SubItems(4).Text)
            xmlAsigElem.SetAttribute("FUENTE", Item.SubItems(5).Text)
            xmlAsigElem.SetAttribute("NOM_ASP", Item.SubItems(6).Text)
            xmlAsigElem.SetAttribute("NOM_MAR", Item.SubItems(7).Text)
            xmlAsigElem.SetAttribute("NOM_AYU", Item.SubItems(8).Text)
            xmlAsigElem.SetAttribute("MENSAJE", Item.SubItems(9).Text)
            xmlAsigElem.SetAttribute("ID_ASP", Item.SubItems(10).Text)
            xmlAsigElem.SetAttribute("ID_MAR", Item.SubItems(11).Text)
            xmlAsigElem.SetAttribute("SIG_DIS", Item.SubItems(12).Text)
            xmlAsigElem.SetAttribute("ENTREGADA", Item.SubItems(13).Text)
            xmlAsigElem.SetAttribute("VISITA", Item.SubItems(14).Text)
            xmlAsigElem.SetAttribute("TEXTO_AD", Item.SubItems(15).Text)

            xmlDoc.DocumentElement.AppendChild(xmlAsigElem)
        Next
        ReleaseMemmory()

        ' The XML is built before the save dialog opens, so cancelling simply discards it.
        SaveFileDialog1.InitialDirectory = Application.StartupPath
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName <> "" Then
            ' The extension is added only when ".dormevan" appears nowhere in the path. A folder
            ' name containing it also counts, so "C:\a.dormevan\week" is saved without an extension.
            If InStr(SaveFileDialog1.FileName, ".dormevan") = 0 Then
                xmlDoc.Save(SaveFileDialog1.FileName & ".dormevan")
            Else
                xmlDoc.Save(SaveFileDialog1.FileName)
            End If
            MsgBox("Listado Exportado")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole of lvLista with the rows from a file written by btGuardarXML_Click. The
    ''' attributes are read back in column order.
    ''' </summary>
    Private Sub btLeerXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLeerXML.Click
        Dim xmlDoc As New Xml.XmlDocument

        OpenFileDialog1.InitialDirectory = Application.StartupPath
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If OpenFileDialog1.FileName <> "" Then
            ' With no resolver set, Load does not fetch external resources that the file refers
            ' to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(OpenFileDialog1.FileName)
            lvLista.BeginUpdate()
            lvLista.Items.Clear()
            For Each xmlAsigElem As XmlElement In xmlDoc.DocumentElement.ChildNodes

                ReleaseMemmory()
                Dim Item As ListViewItem = lvLista.Items.Add(xmlAsigElem.GetAttribute("FECHA"))
                Item.Tag = xmlAsigElem.GetAttribute("ID_EST")
                ' The trailing numbers count columns from 1, so '14' marks SubItems(13), the
                ' delivered flag.
                Item.SubItems.Add(xmlAsigElem.GetAttribute("NOM_DIS"))        '2
                Item.SubItems.Add(xmlAsigElem.GetAttribute("SALA"))        '3
                Item.SubItems.Add(xmlAsigElem.GetAttribute("NOM_EST"))          '4
                Item.SubItems.Add(xmlAsigElem.GetAttribute("TITULO"))           '5
                Item.SubItems.Add(xmlAsigElem.GetAttribute("FUENTE"))           '6
                Item.SubItems.Add(xmlAsigElem.GetAttribute("NOM_ASP"))           '7
                Item.SubItems.Add(xmlAsigElem.GetAttribute("NOM_MAR"))           '8
                Item.SubItems.Add(xmlAsigElem.GetAttribute("NOM_AYU"))        '9
                Item.SubItems.Add(xmlAsigElem.GetAttribute("MENSAJE"))        '10
                Item.SubItems.Add(xmlAsigElem.GetAttribute("ID_ASP"))        '11
                Item.SubItems.Add(xmlAsigElem.GetAttribute("ID_MAR"))       '12
                Item.SubItems.Add(xmlAsigElem.GetAttribute("SIG_DIS"))        '13
                Item.SubItems.Add(xmlAsigElem.GetAttribute("ENTREGADA"))        '14
                Item.SubItems.Add(xmlAsigElem.GetAttribute("VISITA"))        '15
                Item.SubItems.Add(xmlAsigElem.GetAttribute("TEXTO_AD"))        '16
                Item.Selected = True
                ' The export writes column 13 as "X" or "". Any other value, including a missing
                ' attribute, marks the row as not delivered.
                If xmlAsigElem.GetAttribute("ENTREGADA") <> "X" Then Item.BackColor = ColorNoEntregada
            Next
            ReleaseMemmory()
            ' lblTotal is not updated after a load, so it can show a count from before the file
            ' was read.
            lvLista.EndUpdate()
        End If
    End Sub


End Class
