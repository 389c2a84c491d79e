' Lets the user build a list of school assignments to print, either date by date or for a whole
' month. Choosing a date in dtFecha reloads lvDiscursos from XML_SCHOOL with that date's
' assignments, all preselected. btAgregar copies the selected rows into lvLista, and btAgregarMes
' repeats that for every date TotalDays returns for the chosen month and year. Printing passes
' lvLista to HTML_Listview with a title built from the month and year spinners, so those spinners,
' not dtFecha, name the printed month.
Imports dormevan.Library.modFunction
Imports dormevan.Library.ListViewColumnSort
Imports System.Xml
Imports melteLix

Public Class frmPrintMes

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        TouchAjust(Me)
        AddSoundEvent(Me)

        ' The picker starts on the date NearWeekDay returns for today and dSchoolDay.
        dtFecha.Value = NearWeekDay(Now, dSchoolDay)
    End Sub

    Private Sub frmPrintMes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
        Me.SetDesktopBounds(1, 1, Me.Width, Me.Height)
        LoadIcons()
        ' Fills lvDiscursos for the starting date; the month and year spinners default to today's
        ' month, independently of dtFecha.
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

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.Click


        ' Printing works only on lvLista, so an empty list stops here before any output.
        If lvLista.Items.Count = 0 Then
            MessageBox.Show("Debe seleccionar al menos una asignación para realizar la impresión", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try

            ' MonthName with True gives the abbreviated month name, so month 3 yields "Resultados
            ' " plus the short name of March, a space and the year from nudAnnoActual.
            HTML_Listview(lvLista, "Resultados " & MonthName(CInt(nudMesActual.Value), True) & " " & nudAnnoActual.Value.ToString)

        Catch Ex As Exception
            CloseWait()
            MessageBox.Show("Ocurrió un error en la Impresión: " & vbLf & Ex.Message & vbLf & vbLf & _
                            "Revise lo que ocurrió antes de volver a intentar. Gracias.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub lvDiscursos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDiscursos.DoubleClick
        ' Double-clicking a row copies the current selection into lvLista, the same as pressing
        ' btAgregar.
        btAgregar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fecha is a short date string in the current culture and is matched literally against FECHA
    ''' attributes, so stored dates must use that same format.
    ''' </summary>
    Private Sub CargaDatos(ByVal Fecha As String)

        Dim xCantico As XmlElement
        Dim xAsignaciones As XmlElement
        Dim xPrograma As XmlElement
        Dim nItem As ListViewItem

        ' Both lists are frozen while rows are rebuilt; each BeginUpdate is matched by an
        ' EndUpdate at the end.
        lvLista.BeginUpdate()
        lvDiscursos.BeginUpdate()

        lvDiscursos.Items.Clear()


        ' Only a date with a CANTICOS entry shows assignments; with none, lvDiscursos stays empty.
        xCantico = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS/*[@FECHA='" & Fecha & "']")

        If xCantico IsNot Nothing Then

            lblCantico.Text = "Cántico: " & xCantico.GetAttribute("NUMERO")

            ' CBool needs REPASO and VISITA to hold convertible values such as True or False;
            ' REPASO wins when both are true.
            If CBool(xCantico.GetAttribute("REPASO")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Repaso"
            ElseIf CBool(xCantico.GetAttribute("VISITA")) Then
                lblEspecial.Visible = True
                lblEspecial.Text = "Visita"
            Else
                lblEspecial.Visible = False
            End If

            For Each xAsignaciones In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@FECHA='" & Fecha & "']")

                ' An assignment is shown only if a program with the same ID_PRO and FECHA exists;
                ' otherwise it is skipped.
                xPrograma = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS/*[@ID='" & xAsignaciones.GetAttribute("ID_PRO") & "' and @FECHA='" & xAsignaciones.GetAttribute("FECHA") & "']")

                If xPrograma Is Nothing Then Continue For

                ' Column order matters to the sorts below and to the ColumnClick handlers: 0 is
                ' the date, 2 the room, 12 the comment with line breaks removed so it fits one
                ' row, 13 the raw ID_DIS.
                nItem = lvDiscursos.Items.Add(xAsignaciones.GetAttribute("FECHA"))
                nItem.SubItems.Add(LoadDiscSiglas(xPrograma.GetAttribute("ID_DIS")))
                nItem.SubItems.Add(xAsignaciones.GetAttribute("SALA"))
                nItem.SubItems.Add(LoadState(xAsignaciones.GetAttribute("ID_ESTADO"), True))
                nItem.SubItems.Add(LoadStudent(xAsignaciones.GetAttribute("ID_EST"), True))
                nItem.SubItems.Add(LoadStudent(xAsignaciones.GetAttribute("ID_AYU"), True))
                nItem.SubItems.Add(xAsignaciones.GetAttribute("ID_ASP"))
                nItem.SubItems.Add(xAsignaciones.GetAttribute("ID_MAR"))
                nItem.SubItems.Add(IIf(CBool(xAsignaciones.GetAttribute("ASIGNACION")), "X", ""))
                nItem.SubItems.Add(IIf(CBool(xAsignaciones.GetAttribute("EJERCICIOS")), "X", ""))
                nItem.SubItems.Add(IIf(CBool(xAsignaciones.GetAttribute("CONCLUSION")), "X", ""))
                nItem.SubItems.Add(xAsignaciones.GetAttribute("TIEMPO"))
                nItem.SubItems.Add(xAsignaciones.GetAttribute("COMENTARIO").Replace(vbCr, vbNullString).Replace(vbLf, vbNullString))
                nItem.SubItems.Add(xPrograma.GetAttribute("ID_DIS"))
                ' Rows start selected, so btAgregar and btAgregarMes copy every row of the date
                ' unless the user deselects some.
                nItem.Selected = True
            Next

            btAgregar.Select()

        End If

        ' Sorts by room, then by the raw ID_DIS column, both compared as text.
        LViewOrder(lvDiscursos, 2, TipoCompare.Text, SortOrder.Ascending)
        LViewOrder(lvDiscursos, 13, TipoCompare.Text, SortOrder.Ascending)

        lvLista.EndUpdate()
        lvDiscursos.EndUpdate()

    End Sub

    Private Sub LoadIcons()
        btAgregar.Image = LoadImg(eImage.right)
        btBorrar.Image = LoadImg(eImage.remove)
        btCerrar.Image = LoadImg(eImage.cancel)
        btImprimir.Image = LoadImg(eImage.print)
        btAgregarMes.Image = LoadImg(eImage.add)
    End Sub

    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click

        If lvLista.SelectedItems.Count = 0 Then Exit Sub

        ' Only rows of lvLista are removed here, after confirmation; XML_SCHOOL is left as it is.
        If MessageBox.Show("¿Desea eliminar el (o los) registro(s) actual(es)?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If

        lvLista.BeginUpdate()

        Dim Item As ListViewItem
        For Each Item In lvLista.SelectedItems
            lvLista.Items.Remove(Item)
            lvLista.Refresh()
        Next

        lvLista.EndUpdate()


    End Sub

    Private Sub btAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAgregar.Click

        Dim xItem As ListViewItem

        For Each xItem In lvDiscursos.SelectedItems
            ' Clones are added because a ListViewItem can belong to only one ListView at a time.
            lvLista.Items.Add(xItem.Clone)
        Next

        dtFecha.Select()

    End Sub

    Private Sub btAgregarMes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAgregarMes.Click

        ' The month's rows replace whatever lvLista held before.
        lvLista.Items.Clear()
        lvDiscursos.BeginUpdate()
        lvLista.BeginUpdate()

        Try

            InitWait()
            Wait("Cargando asignaciones del mes")

            Dim xMes As XmlElement
            Dim xFecha As XmlElement

            xMes = TotalDays(dSchoolDay, nudAnnoActual.Value, nudMesActual.Value)

            For Each xFecha In xMes.ChildNodes
                ' When the value changes, setting the picker raises ValueChanged, which reloads
                ' lvDiscursos through CargaDatos; the next call then copies that date's
                ' preselected rows.
                dtFecha.Value = xFecha.GetAttribute("DATE")
                btAgregar_Click(Nothing, Nothing)
            Next

        Catch ex As Exception
            ' An error stops the loop, leaving the rows gathered so far in lvLista.
            MsgBox(ex.Message)
        End Try

        lvDiscursos.EndUpdate()
        lvLista.EndUpdate()

        CloseWait()

    End Sub

    Private Sub lvDiscursos_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvDiscursos.ColumnClick
        ' Column 0 holds dates and is sorted with the FechaAlt comparison; every other column
        ' compares as text.
        If e.Column = 0 Then
            LViewOrder(lvDiscursos, e.Column, TipoCompare.FechaAlt, SortOrder.None)
        Else
            LViewOrder(lvDiscursos, e.Column, TipoCompare.Text, SortOrder.None)
        End If
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Same rule as lvDiscursos: dates in column 0, text elsewhere.
        If e.Column = 0 Then
            LViewOrder(lvLista, e.Column, TipoCompare.FechaAlt, SortOrder.None)
        Else
            LViewOrder(lvLista, e.Column, TipoCompare.Text, SortOrder.None)
        End If
    End Sub

    Private Sub ConfigWindowView()

    End Sub

End Class
