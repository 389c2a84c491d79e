' Builds a grid of students against calendar days, with a hidden ID column, a name column, and
' then one column per day, and colours each cell by the state of an assignment or history entry.
' RefreshData drives everything in a fixed order: reload the XML sections, reset the columns, add
' the day columns, add the student rows, fill the cells, sort, colour and resize. AddStudents
' writes an INDEX attribute (the row number) onto each shown student's element in xmlEstudiantes,
' and SetText/AddText use it to find the row for a student ID. Every header text "DAY/MM/YYYY"
' doubles as the key matched against FECHA attributes and as the prefix of the "key:text;"
' segments that AddText appends to each row's Tag, which LoadToolTip later reads back on mouse
' move. LoadAutomaticSelection sets the filters in code, runs the same refresh, and returns the
' first rows with their rightmost filled cell.
Imports dormevan.Library
Imports dormevan.Library.modFunction
Imports melteLix
Imports System.Xml

Public Class frmTabla

    ''' <summary>
    ''' Stored by the constructor and applied only in the Load handler, so a form built with
    ''' Visible=False stays hidden after it loads.
    ''' </summary>
    Private bVisible As Boolean = True

    Private dHoy As Date = Now
    ''' <summary>
    ''' Rebuilt by each AddMonth call: a MONTHS root with one child per month, each holding that
    ''' month's day elements.
    ''' </summary>
    Private xmlMonths As New XmlDocument
    ''' <summary>
    ''' Width given to each new day column. ReSizeColumns overwrites it with the last width it
    ''' computed, so the next refresh starts from that width.
    ''' </summary>
    Private nColWidth As Integer = 50
    Private bColors As Boolean = False
    ''' <summary>
    ''' Passed to GetListSubItemFromPoint on mouse move. col is then read as the index of the column
    ''' under the pointer.
    ''' </summary>
    Private col, row As Integer
    ''' <summary>
    ''' Last pointer position seen, so the tooltip is only recomputed when the mouse actually moves.
    ''' </summary>
    Private X, Y As Integer
    Private lvToolItem As ListViewItem
    ''' <summary>
    ''' Header text of the column under the pointer. It is the key InfoToolTip looks up in the
    ''' hovered item's Tag.
    ''' </summary>
    Private sFecha As String
    ''' <summary>
    ''' These three are refreshed by ReLoadInfo on every RefreshData, so each refresh reads the
    ''' nodes currently in the documents.
    ''' </summary>
    Private xmlHistorico As XmlElement
    Private xmlProgramas As XmlElement
    Private xmlAsignaciones As XmlElement
    ''' <summary>
    ''' A live element of XML_DATA read once at construction. AddStudents writes INDEX attributes
    ''' directly onto its children, and SetText only matches children that carry one.
    ''' </summary>
    Private xmlEstudiantes As XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES")
    Private xmlEstados As XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ESTADOS")
    ''' <summary>
    ''' Label width passed to LenghtText for every tooltip line and for the indent of wrapped
    ''' comments.
    ''' </summary>
    Private Const nDetailLengh As Integer = 15
    ''' <summary>
    ''' These three values equal the positions of the entries LoadPartes adds to cboPartes, and
    ''' SetText compares them with cboPartes.SelectedIndex.
    ''' </summary>
    Private Const nTodas As Integer = 0
    Private Const nSoloPartes As Integer = 1
    Private Const nSoloAyudante As Integer = 2
    ''' <summary>
    ''' Wrap width passed to SeparateText for the student detail and for assignment comments.
    ''' </summary>
    Private Const nLenComentario As Integer = 75
    ''' <summary>
    ''' Stays True until LoadData finishes, so the CheckedChanged handlers ignore the state changes
    ''' made while the form is being set up.
    ''' </summary>
    Private bInit As Boolean = True


    ''' <summary>
    ''' InitializeComponent must run before LoadData, because LoadData fills combos and numeric
    ''' boxes created there. The grid stays empty until RefreshData runs (F5, the refresh button or
    ''' LoadAutomaticSelection).
    ''' </summary>
    Public Sub New(Optional ByVal Visible As Boolean = True)
        MyBase.New()
        InitializeComponent()
        bVisible = Visible
        AddSoundEvent(Me)
        TouchAjust(Me)
        LoadData()
    End Sub

#Region "Metodos Privados"

    Private Sub ReLoadInfo()
        Me.xmlHistorico = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        Me.xmlProgramas = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        Me.xmlAsignaciones = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
    End Sub

    ''' <summary>
    ''' LoadCategories runs before LoadDates and while bInit is still True. Its direct call to
    ''' cboCategorias_SelectionChangeCommitted sets nudMeses from the first category's MESES before
    ''' the start month is chosen.
    ''' </summary>
    Private Sub LoadData()
        'Cargar los iconos
        LoadIcons()
        'Asignar los eventos que necesita la ventana para moverse
        AsignaMoveEvents()
        'Asignar el eventos del la tecla F5
        AsignaF5()


        LoadCategories()

        LoadPartes()

        LoadDates()

        LoadSalas(Me.cboSala, True)

        LoadSexs(Me.cboSexo)

        bInit = False
    End Sub

    ''' <summary>
    ''' The insertion order fixes the indexes 0, 1 and 2 that nTodas, nSoloPartes and nSoloAyudante
    ''' rely on.
    ''' </summary>
    Private Sub LoadPartes()
        cboPartes.Items.Add(New dormevanMCComboBoxItem("Todas", "", "", ""))
        cboPartes.Items.Add(New dormevanMCComboBoxItem("Sólo Partes", "", "", ""))
        cboPartes.Items.Add(New dormevanMCComboBoxItem("Sólo Ayudante", "", "", ""))
        cboPartes.SelectedIndex = 0
    End Sub

    Private Sub frmTabla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TouchFull(Me)
        Me.Visible = bVisible
    End Sub


    Private Sub AsignaMoveEvents()
        MoveControl.AsignarEventos(Me.paColors, False)
    End Sub

    ''' <summary>
    ''' The handler is attached to the form, its direct children and their children only. A control
    ''' nested three or more levels deep does not react to F5.
    ''' </summary>
    Private Sub AsignaF5()
        Dim ctrlHijo As Windows.Forms.Control
        Dim Hijo As Windows.Forms.Control

        AddHandler Me.KeyDown, AddressOf F5Refresh
        For Each ctrlHijo In Me.Controls
            AddHandler ctrlHijo.KeyDown, AddressOf F5Refresh
            For Each Hijo In ctrlHijo.Controls
                AddHandler Hijo.KeyDown, AddressOf F5Refresh
            Next
        Next

        ReleaseMemmory()
    End Sub

    Private Sub F5Refresh(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            RefreshData()
        End If
    End Sub


    ''' <summary>
    ''' The string is converted to Date implicitly, so it uses the current culture. Because a String
    ''' compared with Nothing in VB treats Nothing as "", an empty string also falls back to Now.
    ''' </summary>
    Private Sub LoadDates(Optional ByVal ActualDate As String = Nothing)
        Dim dActual As Date
        If ActualDate <> Nothing Then
            dActual = ActualDate
        Else
            dActual = Now
        End If

        Dim nDif As Integer

        Dim nMonth As Integer = dActual.Month
        Dim nYear As Integer = dActual.Year

        ' The start month is always the month after dActual. From month 12, 12+1 exceeds 12, so
        ' the month becomes 1 and the year is incremented.
        nDif = 1

        If nMonth + nDif <= 12 Then
            nMonth += nDif
        Else
            nMonth = nMonth + nDif - 12
            nYear += 1
        End If

        ' If a numeric box rejects the computed month or year (for example, outside its
        ' Minimum/Maximum), both boxes fall back to the current month and year.
        Try
            Me.nudMesActual.Value = nMonth
            Me.nudAnnoActual.Value = nYear
        Catch
            Me.nudMesActual.Value = Now.Month
            Me.nudAnnoActual.Value = Now.Year
        End Try
    End Sub

    Private Sub LoadCategories()
        Dim xmlCategoria As Xml.XmlElement


        'Cargar las categorias
        Me.cboCategorias.Items.Clear()

        Me.cboCategorias.Items.Add(New dormevanMCComboBoxItem("Todos", "0", "", ""))
        For Each xmlCategoria In XML_DATA.DocumentElement.SelectNodes("CATEGORIAS/*")
            Me.cboCategorias.Items.Add(New dormevanMCComboBoxItem(xmlCategoria.GetAttribute("NOMBRE"), xmlCategoria.GetAttribute("ID"), "", ""))
        Next

        ReleaseMemmory()

        ' Selects the first real category, so CATEGORIAS must have at least one child. The direct
        ' call then syncs nudMeses, because setting SelectedIndex in code does not raise
        ' SelectionChangeCommitted.
        Me.cboCategorias.SelectedIndex = 1

        Me.cboCategorias_SelectionChangeCommitted(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Mirrors LoadCategories but fills cboCategorias from DISCURSOS, which switches the meaning of
    ''' its Col2 from category ID to speech ID for AddStudents and LoadAutomaticSelection.
    ''' </summary>
    Private Sub LoadSpeeches()
        Dim xmlDiscurso As Xml.XmlElement


        Me.cboCategorias.Items.Clear()

        Me.cboCategorias.Items.Add(New dormevanMCComboBoxItem("Todos", "0", "", ""))
        For Each xmlDiscurso In XML_DATA.DocumentElement.SelectNodes("DISCURSOS/*")
            Me.cboCategorias.Items.Add(New dormevanMCComboBoxItem(xmlDiscurso.GetAttribute("NOMBRE"), xmlDiscurso.GetAttribute("ID"), "", ""))
        Next

        ReleaseMemmory()

        Me.cboCategorias.SelectedIndex = 1

        Me.cboCategorias_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    Private Sub AddMonth()
        ' Built as "1/M/yyyy" and converted with the current culture's date order.
        Dim dFecha As Date = "1/" & Me.nudMesActual.Value.ToString & "/" & Me.nudAnnoActual.Value.ToString

        Dim nDif As Integer
        Dim xmlTmpDays As Xml.XmlElement

        Dim nYear As Integer = System.Convert.ToInt32(Me.nudAnnoActual.Value)
        Dim nMes As Integer = System.Convert.ToInt32(Me.nudMesActual.Value)

        Me.xmlMonths = New Xml.XmlDocument
        Me.xmlMonths.AppendChild(Me.xmlMonths.CreateElement("MONTHS"))

        ' Collects nudMeses months of days. TotalDays supplies each month's day elements, and
        ' LessMonth receives nYear and nMes on every pass to set the month for the next one.
        For nDif = 1 To System.Convert.ToInt32(Me.nudMeses.Value)

            xmlTmpDays = TotalDays(dSchoolDay, nYear, nMes)
            xmlTmpDays.SetAttribute("YEAR", nYear.ToString)
            ' The month is zero-padded, so month 3 becomes "03" and headers read like
            ' "DD/03/YYYY". This must match the FECHA attributes compared in AddSpeeches.
            xmlTmpDays.SetAttribute("MONTH", IIf(Len(nMes.ToString) = 1, "0" & nMes.ToString, nMes.ToString))

            Me.xmlMonths.DocumentElement.AppendChild(Me.xmlMonths.ImportNode(xmlTmpDays, True))

            LessMonth(dFecha, nDif, nYear, nMes)

        Next

        ReleaseMemmory()

        Dim xmlTmpMonth As Xml.XmlElement

        Dim sTitulo As String
        Dim sMonth As String
        Dim sYear As String

        Dim nIndex As Integer
        ' Walks the collected months from the last appended to the first, so the month added last
        ' gets the leftmost day columns.
        For nIndex = Me.xmlMonths.DocumentElement.ChildNodes.Count - 1 To 0 Step -1
            xmlTmpMonth = Me.xmlMonths.DocumentElement.ChildNodes.Item(nIndex)

            sYear = xmlTmpMonth.GetAttribute("YEAR")
            sMonth = xmlTmpMonth.GetAttribute("MONTH")

            For Each xmlTmpDays In xmlTmpMonth.ChildNodes
                sTitulo = xmlTmpDays.GetAttribute("DAY")

                ' The header text is the date key used throughout: AddSpeeches matches it against
                ' FECHA, and AddText stores it as the Tag key.
                Me.lvTabla.Columns.Add(sTitulo & "/" & sMonth & "/" & sYear, nColWidth, HorizontalAlignment.Center)
            Next
        Next

        ReleaseMemmory()
    End Sub

    Private Sub frmTabla_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeColumns(False)
    End Sub
#End Region

#Region "Metodos Públicos"

    Private Sub LoadIcons()
        Me.btRefresh.Image = LoadImg(eImage.Refresh)
        Me.btCerrar.Image = LoadImg(eImage.Exit)
        Me.btPrint.Image = LoadImg(eImage.Print)
        Me.btOk.Image = LoadImg(eImage.Exit)
        Me.btStates.Image = LoadImg(eImage.Estados)
    End Sub

    ''' <summary>
    ''' The order is required. AddStudents must stamp INDEX before AddSpeeches resolves rows from
    ''' it, and ReOrder comes after filling because sorting moves items away from the row numbers
    ''' stored in INDEX. BeginUpdate/EndUpdate bracket the whole rebuild.
    ''' </summary>
    Private Sub RefreshData()

        Me.lvTabla.BeginUpdate()
        Me.lblInfo.Text = Nothing

        InitWait()

        Wait("recargando información de asignaciones")
        ReLoadInfo()

        Wait("configurando la Lista")
        ConfigTable()

        Wait("Configurando Fechas")
        AddMonth()

        Wait("Cargando lista de estudiantes")
        AddStudents()

        Wait("Cargando lista de asignaciones")
        AddSpeeches()

        Wait("ordenando lista de asignaciones")
        ReOrder()

        Wait("Cambiando colores de las filas")
        RowColors()

        Wait("Redimencionando columnas")
        ReSizeColumns(False)

        Me.lblInfo.Text = Me.lvTabla.Items.Count.ToString.Trim & " Registros"
        Me.lvTabla.EndUpdate()
        CloseWait()
    End Sub

    Private Sub ConfigTable()
        ' Clear removes both the items and the columns. The zero-width ID column keeps the student
        ' ID as the item Text while hiding it, and day columns therefore start at index 2.
        Me.lvTabla.Clear()

        'agregar columna "codigo"
        Me.lvTabla.Columns.Add("ID", 0, HorizontalAlignment.Center)
        Me.lvTabla.Columns.Add("Estudiante", 175, HorizontalAlignment.Left)
    End Sub

    Private Sub RowColors()
        On Error Resume Next
        AlternateRowColors(Me.lvTabla, True)
    End Sub

    Private Sub AddStudents()
        Dim nRow As ListViewItem


        Dim xmlRow As Xml.XmlElement
        Dim sSexo As String = Me.cboSexo.SelectedItem.col2

        ' INDEX is removed from every student first, so a student left out of this run cannot be
        ' matched by SetText's "[@INDEX]" filter from an earlier run.
        For Each xmlRow In Me.xmlEstudiantes.ChildNodes
            xmlRow.RemoveAttribute("INDEX")
        Next

        If Me.rbCategoria.Checked Then
            Dim sId_cat As String = Me.cboCategorias.SelectedItem.col2
            ' The XPath is assembled in pieces. ID "4" with sex "1" gives "*[@ID_CAT='4' and
            ' @SEXO='1']". ID "0" with sex "3" gives "*", meaning no filter. Sex "3" therefore
            ' means "any".
            Dim sXpath As String = "*[@ID_CAT='" & sId_cat & "'"

            If sId_cat = "0" Then sXpath = "*"

            If Not sSexo = "3" Then
                If sXpath = "*" Then
                    sXpath = "*[@SEXO='" & sSexo & "']"
                Else
                    sXpath &= " and @SEXO='" & sSexo & "']"
                End If
            Else
                If Not sXpath = "*" Then sXpath &= "]"
            End If


            For Each xmlRow In Me.xmlEstudiantes.SelectNodes(sXpath)

                nRow = Me.lvTabla.Items.Add(xmlRow.GetAttribute("ID"))

                nRow.SubItems.Add(xmlRow.GetAttribute("APELLIDOS") & " " & xmlRow.GetAttribute("NOMBRE"))
            Next

            ReleaseMemmory()
        Else
            Dim xmlEstudiantes As Xml.XmlElement
            Dim sEstado As String

            ' In speech mode, the student list comes from LoadStudentsBySpeech, using the speech
            ' ID, the room combo's index and the sex code.
            xmlEstudiantes = LoadStudentsBySpeech(Me.cboCategorias.SelectedItem.col2, DirectCast(Me.cboSala.SelectedIndex, Integer), sSexo)

            For Each xmlRow In xmlEstudiantes.ChildNodes
                ' With ckSinInactivos checked, students whose category equals nDisableCategory are
                ' skipped. A student with no category gets "-1" so that CInt does not fail on an
                ' empty value.
                If Me.ckSinInactivos.Checked Then
                    sEstado = LoadStudentCategory(xmlRow.GetAttribute("ID"), True)
                    If sEstado = Nothing Then sEstado = "-1"
                    If CInt(sEstado) = nDisableCategory Then Continue For
                End If
                nRow = Me.lvTabla.Items.Add(xmlRow.GetAttribute("ID"))
                nRow.SubItems.Add(xmlRow.GetAttribute("APELLIDOS") & " " & xmlRow.GetAttribute("NOMBRE"))
            Next
        End If

        ReleaseMemmory()

        ' Links each row back to its XML element through INDEX = current row index. The Tag starts
        ' with an "Estudiante:" segment, which LoadToolTip returns when the pointer is over the
        ' name column, whose header text is "Estudiante".
        For Each nRow In lvTabla.Items
            xmlRow = Me.xmlEstudiantes.SelectSingleNode("*[@ID='" & nRow.Text & "']")
            xmlRow.SetAttribute("INDEX", nRow.Index)
            nRow.Tag = "Estudiante:" & SeparateText(LoadStudentDetail(xmlRow.GetAttribute("ID")), nLenComentario) & ";"
        Next


        ReleaseMemmory()


    End Sub

    ''' <summary>
    ''' History entries are applied first, then scheduled assignments. A later call for the same
    ''' cell overwrites its text and colour, but AddText keeps appending Tag segments. Errors in any
    ''' statement are skipped by On Error Resume Next.
    ''' </summary>
    Private Sub AddSpeeches()
        On Error Resume Next

        FillRows()

        For Each fila As ColumnHeader In lvTabla.Columns

            Dim xmlNode As Xml.XmlElement
            Dim xmlNodes As Xml.XmlNodeList

            'Historico
            xmlNodes = Me.xmlHistorico.SelectNodes("*[@FECHA='" & fila.Text & "']")

            For Each xmlNode In xmlNodes
                ' The AYUDANTE flag decides whether ID_EST is passed as the responsible student or
                ' as the helper, which in turn decides which block of SetText draws the cell.
                If CBool(xmlNode.GetAttribute("AYUDANTE")) Then
                    SetText(fila.Index, fila.Text, "Histórico", "", xmlNode.GetAttribute("ID_DIS"), xmlNode.GetAttribute("SALA"), "", xmlNode.GetAttribute("ID_EST"), xmlNode.GetAttribute("ID_ESTADO"), Nothing, xmlNode.GetAttribute("COMENTARIO"))
                Else
                    SetText(fila.Index, fila.Text, "Histórico", "", xmlNode.GetAttribute("ID_DIS"), xmlNode.GetAttribute("SALA"), xmlNode.GetAttribute("ID_EST"), "", xmlNode.GetAttribute("ID_ESTADO"), Nothing, xmlNode.GetAttribute("COMENTARIO"))
                End If

            Next

        Next

        ReleaseMemmory()

        For Each fila As ColumnHeader In lvTabla.Columns

            Dim xmlNode As Xml.XmlElement
            Dim xmlNodes As Xml.XmlNodeList
            Dim xmlAsignacion As Xml.XmlElement

            'Asignaciones
            xmlNodes = Me.xmlAsignaciones.SelectNodes("*[@FECHA='" & fila.Text & "']")

            For Each xmlNode In xmlNodes

                ' An assignment is shown only if PROGRAMAS has an entry with the same FECHA and
                ' with ID equal to its ID_PRO. The title, source and speech come from that program
                ' entry; room, people, state, time and comment come from the assignment.
                xmlAsignacion = xmlProgramas.SelectSingleNode("*[@FECHA='" & xmlNode.GetAttribute("FECHA") & "' and @ID='" & xmlNode.GetAttribute("ID_PRO") & "']")

                If Not xmlAsignacion Is Nothing Then
                    SetText(fila.Index, fila.Text, xmlAsignacion.GetAttribute("TITULO"), xmlAsignacion.GetAttribute("FUENTE"), xmlAsignacion.GetAttribute("ID_DIS"), xmlNode.GetAttribute("SALA"), xmlNode.GetAttribute("ID_EST"), xmlNode.GetAttribute("ID_AYU"), xmlNode.GetAttribute("ID_ESTADO"), xmlNode.GetAttribute("TIEMPO"), xmlNode.GetAttribute("COMENTARIO"))
                End If
            Next

        Next

        ReleaseMemmory()

    End Sub


    ''' <summary>
    ''' Adds empty subitems for the day columns so that SetText/AddText can address cells by column
    ''' index. Turning off UseItemStyleForSubItems lets each cell keep its own ForeColor.
    ''' </summary>
    Private Sub FillRows()
        Dim nRow As ListViewItem
        For nColumn As Integer = 2 To lvTabla.Columns.Count
            For Each nRow In lvTabla.Items
                nRow.UseItemStyleForSubItems = False
                nRow.SubItems.Add(CType(Nothing, String))
            Next
        Next
        ReleaseMemmory()
    End Sub

    ''' <summary>
    ''' Draws up to two cells per entry: one in the responsible student's row and one in the
    ''' helper's row, each only if that student currently has a row. The "Sólo Partes" and "Sólo
    ''' Ayudante" choices in cboPartes suppress the helper cell and the student cell respectively.
    ''' </summary>
    Private Sub SetText(ByVal Columna As Integer, ByVal Fecha As String, ByVal Titulo As String, ByVal Fuente As String, ByVal Id_Dis As String, _
                            ByVal Sala As String, ByVal Id_Est As String, ByVal Id_Ayu As String, ByVal Id_Estado As String, Optional ByVal Tiempo As String = Nothing, Optional ByVal Comentario As String = Nothing)

        ' The comment is wrapped before either tooltip uses it. LenghtText("", nDetailLengh) is
        ' passed as the continuation indent.
        If Comentario <> Nothing Then Comentario = SeparateText(Comentario, nLenComentario, LenghtText("", nDetailLengh))

        Dim sToolTip As String

        If Id_Est <> Nothing AndAlso Not cboPartes.SelectedIndex = nSoloAyudante Then

            Dim nFila As Integer
            Dim sTexto As String

            Try
                Dim xmlNode As Xml.XmlElement = Me.xmlEstudiantes.SelectSingleNode("*[@ID='" & Id_Est & "' and @INDEX]")

                If Not xmlNode Is Nothing Then
                    nFila = CInt(xmlNode.GetAttribute("INDEX"))

                    ' The student's cell shows the speech abbreviation, a dot and the room, for
                    ' example "<siglas>.1" for room "1". The helper's cell below shows "a.1"
                    ' instead.
                    sTexto = LoadDiscSiglas(Id_Dis) & "." & Sala
                    sToolTip = LenghtText("Sala: ", nDetailLengh) & Sala

                    If Titulo <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Título: ", nDetailLengh) & Titulo
                    End If

                    If Fuente <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Fuente: ", nDetailLengh) & Fuente
                    End If

                    sToolTip &= vbLf & LenghtText("Estado: ", nDetailLengh) & LoadState(Id_Estado, True)

                    If Id_Ayu <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Ayudante: ", nDetailLengh) & LoadStudent(Id_Ayu, True)
                    End If

                    If Tiempo <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Tiempo: ", nDetailLengh) & Tiempo
                    End If

                    If Comentario <> Nothing Then
                        sToolTip &= vbLf & "Detalle: " & vbLf & Comentario
                    End If

                    ' Exceptions from either block are shown in a message box and do not stop the
                    ' other block or the remaining entries.
                    AddText(nFila, Columna, Fecha, sTexto, sToolTip, LoadStateColor(Id_Estado))
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try

        End If

        If Id_Ayu <> Nothing AndAlso Not cboPartes.SelectedIndex = nSoloPartes Then

            Dim nFila As Integer
            Dim sTexto As String

            Try
                Dim xmlNode As Xml.XmlElement = Me.xmlEstudiantes.SelectSingleNode("*[@ID='" & Id_Ayu & "' and @INDEX]")

                If Not xmlNode Is Nothing Then
                    nFila = CInt(xmlNode.GetAttribute("INDEX"))

                    sTexto = "a" & "." & Sala

                    If Titulo <> Nothing Then
                        sToolTip = LenghtText("Título: ", nDetailLengh) & Titulo
                    End If

                    If Fuente <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Fuente: ", nDetailLengh) & Fuente
                    End If

                    sToolTip &= vbLf & LenghtText("Estado: ", nDetailLengh) & LoadState(Id_Estado, True)

                    If Id_Est <> Nothing Then
                        sToolTip &= vbLf & LenghtText("Responsable: ", nDetailLengh) & LoadStudent(Id_Est, True)
                    End If

                    If Comentario <> Nothing Then
                        sToolTip &= vbLf & "Detalle: " & vbLf & Comentario
                    End If

                    AddText(nFila, Columna, Fecha, sTexto, sToolTip, LoadStateColor(Id_Estado))
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub

    Private Sub AddText(ByVal Fila As Integer, ByVal Columna As Integer, ByVal Fecha As String, ByVal Texto As String, ByVal ToolTip As String, ByVal Color As String)
        Dim nRow As ListViewItem
        Try
            nRow = Me.lvTabla.Items.Item(Fila)
            nRow.SubItems.Item(Columna).Text = Texto
            ' The colour string is converted to an Integer ARGB value, drawn opaque ("0", no colour, is black).
            nRow.SubItems.Item(Columna).ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(Color))
            ' Each call appends "DD/MM/YYYY:tooltip;" to the row's Tag. Because LoadToolTip ends a
            ' segment at the first ";", a tooltip or comment that contains ";" is cut short when
            ' shown.
            nRow.Tag += Fecha & ":" & ToolTip.Trim & ";"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when there are day columns and either ckResize is checked or Force is set. The
    ''' guard on Count &gt; 2 also keeps the division below away from zero.
    ''' </summary>
    Private Sub ReSizeColumns(Optional ByVal Force As Boolean = False)
        Dim Columna As ColumnHeader
        Dim nIndex As Integer = 0

        Me.lvTabla.BeginUpdate()
        If Me.lvTabla.Columns.Count > 2 AndAlso (Me.ckResize.Checked Or Force) Then
            Dim nAncho As Integer

            'Calculo el ancho que quedó libre de la tabla
            nAncho = Me.lvTabla.Width - (Me.lvTabla.Columns(0).Width + Me.lvTabla.Columns(1).Width + 20)

            'ahora lo divido entre los que van a modificar
            nAncho = nAncho / (Me.lvTabla.Columns.Count - 2)

            If nAncho > 80 Then nAncho = 80

            For Each Columna In Me.lvTabla.Columns
                nIndex += 1
                If nIndex > 2 Then
                    Columna.Width = nAncho
                End If
            Next
            ' Remembered so that the day columns created by the next AddMonth start at this width.
            nColWidth = nAncho
        End If
        Me.lvTabla.EndUpdate()
    End Sub

    ''' <summary>
    ''' Builds a TABLA element titled with the current category. Header attributes are keyed by the
    ''' 0-based column index, with "&gt;" removed from the text. Each row becomes a T element keyed
    ''' by the 1-based subitem position from 2 upward, so the name is "1" in the header and "2" in
    ''' each T.
    ''' </summary>
    Private Function PrepareXML() As Xml.XmlElement
        Dim Columna As ColumnHeader
        Dim nRow As ListViewItem
        Dim nSubItem As ListViewItem.ListViewSubItem
        Dim nIndex As Integer = 0
        Dim xmlNewNode As Xml.XmlElement
        Dim xmlResult As New Xml.XmlDocument
        xmlResult.AppendChild(xmlResult.CreateElement("TABLA"))

        xmlResult.DocumentElement.SetAttribute("TITULO", Me.cboCategorias.Text)
        xmlResult.DocumentElement.SetAttribute("NOMBRE_EXCEL", "TABLA")

        'Los nombres
        For Each Columna In Me.lvTabla.Columns
            If Not Columna.Text.ToUpper = "ID" Then
                xmlResult.DocumentElement.SetAttribute(Columna.Index.ToString, Replace(Columna.Text, ">", Nothing))
            End If
        Next

        'Luego los Valores
        For Each nRow In Me.lvTabla.Items
            nIndex = 0
            xmlNewNode = xmlResult.CreateElement("T")
            For Each nSubItem In nRow.SubItems
                nIndex += 1

                'La primera columna es el ID
                If nIndex > 1 Then
                    xmlNewNode.SetAttribute(nIndex.ToString, nSubItem.Text)
                End If
            Next
            xmlResult.DocumentElement.AppendChild(xmlNewNode)
        Next

        ReleaseMemmory()

        Return xmlResult.DocumentElement
    End Function

    ''' <summary>
    ''' Fills the state legend once. bColors stays True afterwards, so later calls only bracket
    ''' Begin/EndUpdate until btStates resets it. Each state shows its name plus an empty cell whose
    ''' back colour is the state's COLOR, with black used when COLOR is empty.
    ''' </summary>
    Private Sub AddColors()
        On Error Resume Next
        Me.lvLista.BeginUpdate()
        If Not bColors Then
            InitWait()
            Wait("Cargando Colores")
            lvLista.Items.Clear()

            Dim nRow As ListViewItem
            Dim xmlRow As Xml.XmlElement
            Dim sColor As String

            For Each xmlRow In XML_DATA.DocumentElement.SelectSingleNode("ESTADOS").ChildNodes
                nRow = Me.lvLista.Items.Add(xmlRow.GetAttribute("NOMBRE"))
                nRow.UseItemStyleForSubItems = False
                sColor = IIf(xmlRow.GetAttribute("COLOR") = Nothing, System.Drawing.Color.Black.ToArgb, xmlRow.GetAttribute("COLOR"))
                nRow.SubItems.Add(Nothing, nRow.ForeColor, System.Drawing.Color.FromArgb(sColor), nRow.Font)
            Next

            ReleaseMemmory()

            Me.lvLista.Refresh()
            bColors = True
            CloseWait()
        End If
        Me.lvLista.EndUpdate()
    End Sub
#End Region

#Region "Event Handlers"

    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click
        Me.paColors.Visible = False
    End Sub

    Private Sub btStates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStates.Click
        Dim frmAlerta As New frmMantEstado
        frmAlerta.ShowDialog()
        ' The states may have been edited in the dialog, so the flag is cleared to force AddColors
        ' to rebuild the legend.
        bColors = False
        AddColors()
    End Sub

    Private Sub ReOrder()
        Dim Columna As ColumnHeader
        Me.lvTabla.BeginUpdate()
        ' Unchecked: sort by the name column only. Checked: for every column in turn, a new
        ' comparer is created, given the previous sorter (none for column 0), and the list is
        ' sorted again.
        If Not Me.ckReOrder.Checked Then
            Me.lvTabla.ListViewItemSorter = New Library.ListViewComparer(1, SortOrder.Ascending)
            Me.lvTabla.Sort()
        Else
            For Each Columna In Me.lvTabla.Columns
                Me.lvTabla.ListViewItemSorter = New Library.ListViewComparer(Columna.Index, _
                        SortOrder.Ascending, If(Columna.Index > 0, Me.lvTabla.ListViewItemSorter, Nothing))
                Me.lvTabla.Sort()
            Next
            ReleaseMemmory()
        End If
        Me.lvTabla.EndUpdate()
    End Sub

    ''' <summary>
    ''' Shows the Tag segment keyed by sFecha for the item under the pointer, and clears the tooltip
    ''' when there is no item or its ID text is empty. Any error leaves the tooltip as it was.
    ''' </summary>
    Private Sub InfoToolTip()
        On Error GoTo L0
        If Not Me.lvToolItem Is Nothing Then
            If lvToolItem.Text.Length > 0 Then
                Me.ToolTip1.SetToolTip(CType(Me.lvTabla, Control), LoadToolTip(CType(lvToolItem.Tag, String), sFecha))
            Else
                Me.ToolTip1.SetToolTip(CType(Me.lvTabla, Control), Nothing)
            End If

        Else
            Me.ToolTip1.SetToolTip(CType(Me.lvTabla, Control), Nothing)
        End If
        Exit Sub


L0:

    End Sub

    Private Function LoadToolTip(ByVal Texto As String, ByVal Fecha As String) As String
        On Error GoTo L0
        Dim nPos As Integer = 1
        Dim nLen As Integer = 1


        ' A leading "<" or ">" is stripped from the header text so it matches the plain date key
        ' that AddText wrote.
        If Fecha.StartsWith("<") Or Fecha.StartsWith(">") Then
            Fecha = Fecha.Replace("<", Nothing).Trim
            Fecha = Fecha.Replace(">", Nothing).Trim
        End If


        If Not Texto Is Nothing Then
            ' Worked example: Texto "Estudiante:A;F:B;" and Fecha "F" give InStr 14, then nPos 16,
            ' the next ";" at 17, and Mid(Texto, 16, 1) = "B". When the key is absent, the
            ' function returns Nothing.
            nPos = InStr(Texto, Fecha & ":")
            If nPos > 0 Then
                nPos += (Fecha & ":").Length

                nLen = InStr(nPos, Texto, ";")

                Return Mid(Texto, nPos, nLen - nPos)
            End If
        End If

L0:
    End Function


    Private Sub btAjustar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAjustar.Click
        ' Forces the resize even when ckResize is unchecked.
        ReSizeColumns(True)
    End Sub

    Private Sub btColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btColors.Click
        AddColors()
        Me.paColors.Visible = True
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' Exports only when the grid has rows, using the category combo's text as the title.
        ' Failures are reported in a message box rather than propagated.
        If Me.lvTabla.Items.Count > 0 Then
            Try
                HTML_Listview(Me.lvTabla, Me.cboCategorias.Text)
            Catch ex As Exception
                MessageBox.Show("Ocurrió un error en la impresión en Excel." & vbLf & ex.Message, Me.Text, MessageBoxButtons.OK)
            End Try
        Else
            MessageBox.Show("La tabla debe contener datos para ser impresa.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub btRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefresh.Click
        RefreshData()

    End Sub

    Private Sub ckConfig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckConfig.CheckedChanged
        If Me.ckConfig.Checked Then
            Me.paConfig.Visible = True
        Else
            Me.paConfig.Visible = False
        End If

        ReSizeColumns(False)
    End Sub

    Private Sub cboCategorias_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategorias.SelectionChangeCommitted
        Dim xmlCategoria As Xml.XmlElement
        Dim nMeses As Integer = 1

        If Not Me.ckMeses.Checked Then
            If rbCategoria.Checked Then
                xmlCategoria = XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS/*[@ID='" + Me.cboCategorias.SelectedItem.col2 + "']")
            Else
                xmlCategoria = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='" + Me.cboCategorias.SelectedItem.col2 + "']")
            End If

            If Not xmlCategoria Is Nothing Then nMeses = xmlCategoria.GetAttribute("MESES")
            Me.nudMeses.Value = nMeses
        End If
    End Sub

    Private Sub lvTabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvTabla.ColumnClick
        LViewOrder(Me.lvTabla, e.Column)
    End Sub

    Private Sub lvTabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTabla.DoubleClick
        If Me.lvTabla.SelectedItems.Count > 0 Then
            Dim frmSeg As New frmSeguimiento
            frmSeg.dFecha = Now
            frmSeg.Show()
            ' The selected item's Text is the hidden ID column, so the follow-up window receives
            ' the student ID rather than the name.
            frmSeg.VerSeguimiento(Me.lvTabla.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub lvTabla_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvTabla.MouseMove
        On Error GoTo L0

        If Not Me.ckVerToolTips.Checked Then Exit Sub

        ' The item and cell are only recomputed when the pointer has moved. The column header text
        ' under the pointer becomes the key that InfoToolTip looks up.
        If X <> e.X Or Y <> e.Y Then
            X = e.X
            Y = e.Y
            lvToolItem = Me.lvTabla.GetItemAt(e.X, e.Y)

            If GetListSubItemFromPoint(Me.lvTabla, e.X, e.Y, row, col) Then
                sFecha = Me.lvTabla.Columns.Item(col).Text
                InfoToolTip()
            End If
        End If
        Exit Sub

L0:


    End Sub

    Private Sub ckVerToolTips_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckVerToolTips.CheckedChanged
        ' Clearing the tooltip is skipped while bInit is True, that is, during form setup.
        If Not Me.ckVerToolTips.Checked AndAlso Not bInit Then
            Me.ToolTip1.SetToolTip(CType(Me.lvTabla, Control), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Re-sorts the already filled grid without rebuilding it, then reapplies RowColors because the
    ''' row order has changed.
    ''' </summary>
    Private Sub ckReOrder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckReOrder.CheckedChanged
        If bInit Then Exit Sub

        InitWait()

        Wait("Reordenando asignaciones")
        ReOrder()

        Wait("Cambiando colores de las filas")
        RowColors()

        CloseWait()
        ReleaseMemmory()
    End Sub

    Private Sub rbCategoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCategoria.CheckedChanged
        If bInit Then Exit Sub

        If Me.rbCategoria.Checked Then
            Me.lblCat.Text = "Categoría:"
            LoadCategories()
        End If
    End Sub

    Private Sub rbDiscurso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDiscurso.CheckedChanged
        If bInit Then Exit Sub

        If Me.rbDiscurso.Checked Then
            Me.lblCat.Text = "Discurso:"
            LoadSpeeches()
        End If
    End Sub

    ''' <summary>
    ''' Drives the form from code. It picks the start month, switches to speech mode, selects the
    ''' speech, sex and room, runs RefreshData, and returns up to nSelected entries of the form
    ''' "ID;name;lastcell - header" in the current sort order.
    ''' </summary>
    Public Function LoadAutomaticSelection(ByVal Id_Dis As String, _
                                           ByVal Room As String, _
                                           ByVal nSelected As Integer, _
                                           Optional ByVal ActualDate As String = Nothing, _
                                           Optional ByVal Sexo As String = "3" _
                                           ) As Collections.Specialized.StringCollection

        Dim nRow As Integer
        Dim nSelectedRows As Integer

        Dim sFecha As String
        Dim sChecks As New Collections.Specialized.StringCollection
        Dim nFila As ListViewItem
        Dim sAsignacion As String

        nRow = 0
        nSelectedRows = 0
        LoadDates(ActualDate)

        Me.rbDiscurso.Checked = True
        Me.rbDiscurso.Refresh()
        ' The handler is called directly because setting Checked to True does not raise
        ' CheckedChanged when rbDiscurso was already checked, and cboCategorias must be holding
        ' speeches before it is searched.
        Me.rbDiscurso_CheckedChanged(Nothing, Nothing)

        ReleaseMemmory()

        For Each Item As dormevanMCComboBoxItem In Me.cboCategorias.Items
            If Item.Col2 = Id_Dis Then
                Me.cboCategorias.SelectedItem = Item
                Exit For
            End If
        Next

        ReleaseMemmory()

        Me.cboCategorias.Refresh()
        Me.cboCategorias_SelectionChangeCommitted(Nothing, Nothing)


        ' Sex "3" is mapped to combo index 0. Any other value is parsed and used directly as the
        ' cboSexo index.
        If Sexo = "3" Then Sexo = "0"
        Me.cboSexo.SelectedIndex = Integer.Parse(Sexo)
        Me.cboSexo.Refresh()

        Me.nudMeses.Refresh()
        ' Lets pending window messages run so the controls settled above are up to date before
        ' RefreshData reads them.
        Windows.Forms.Application.DoEvents()

        For Each Item As dormevanMCComboBoxItem In Me.cboSala.Items
            If Item.Text = Room Then

                Me.cboSala.SelectedItem = Item
                Exit For
            End If
        Next
        ReleaseMemmory()
        Me.cboSala.Refresh()

        Me.RefreshData()
        Me.lvTabla.Refresh()
        For nRow = 0 To Me.lvTabla.Items.Count - 1
            nSelectedRows += 1
            nFila = Me.lvTabla.Items(nRow)
            ' A row with no filled day cell yields Nothing for both values, so its entry ends in
            ' ";" followed by " - ".
            sAsignacion = LocalLoadLastSpeech(nFila, sFecha)
            sAsignacion &= " - " & sFecha
            sChecks.Add(nFila.Text & ";" & LoadStudent(nFila.Text, True) & ";" & sAsignacion)

            ' Because the check is only for equality, an nSelected of 0 or larger than the row
            ' count returns every row.
            If nSelectedRows = nSelected Then Exit For
        Next
        ReleaseMemmory()
        Return sChecks
    End Function

    ''' <summary>
    ''' Scans from the rightmost date column down to column 2 and returns the first non-empty cell
    ''' along with its header. Returns Nothing, and clears LastDate, when the row has no cells filled.
    ''' </summary>
    Private Function LocalLoadLastSpeech(ByVal Item As ListViewItem, ByRef LastDate As String) As String
        On Error Resume Next

        Dim nRow As Integer
        Dim sCol2 As String
        LastDate = Nothing
        For nRow = Me.lvTabla.Columns.Count - 1 To 2 Step -1
            If Not Item.SubItems.Item(nRow).Text = Nothing Then
                LastDate = Me.lvTabla.Columns.Item(nRow).Text
                sCol2 = Item.SubItems.Item(nRow).Text
                Return sCol2
            End If
        Next
    End Function

#End Region

    Private Sub lvTabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvTabla.SelectedIndexChanged

    End Sub
End Class
