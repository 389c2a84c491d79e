''' <summary>
''' Shows the "Control de Aspectos de Oratoria" list: one row per child of the ASPECTOS node in
''' XML_DATA, with its ID, three X-marked flags and its name. The search button then scans the
''' ASIGNACIONES in XML_SCHOOL over a chosen span of months and fills the last three columns with
''' counts and a date. Column clicks sort the list, and the print button renders it as HTML.
''' </summary>
Public Class frmAOControl
    ''' <summary>
    ''' Holds the ASPECTOS element; LoadData sets it, and the list rows are built from its children.
    ''' </summary>
    Private XML_Datos As Xml.XmlElement
    Private xmlList As Xml.XmlElement
    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        LoadInitData()
        TouchAjust(Me)
    End Sub
#Region "Métodos de carga de datos XML."
    Private Sub LoadInitData()
        LoadData()
        LoadIcons()
        AddSoundEvent(Me)
    End Sub
    Private Sub LoadData()
        'Tomamos los puestos de la escuela.
        XML_Datos = XML_DATA.DocumentElement.SelectSingleNode("ASPECTOS")
        lvLista.Items.Clear()
        lvLista.BeginUpdate()
        Dim xmlNodo As Xml.XmlElement
        For Each xmlNodo In XML_Datos.ChildNodes
            AddItem(xmlNodo)
        Next
        lvLista.EndUpdate()
        ChangeAOColumnColor(lvLista, 1, 2, 3)
        'Aquí hay que poner el año y mes actual para filtrar desde el último mes.
        nudAnnoActual.Value = Now.Year
        nudMesActual.Value = Now.Month
    End Sub

    Private Sub AddItem(ByVal xmlNodo As Xml.XmlElement)
        ' If a flag attribute does not convert to Boolean, only that Add is skipped and the later
        ' values land one column to the left.
        On Error Resume Next
        With lvLista.Items.Add(xmlNodo.GetAttribute("ID"))
            .SubItems.Add(IIf(xmlNodo.GetAttribute("LECTURA"), "X", ""))
            .SubItems.Add(IIf(xmlNodo.GetAttribute("DEMOSTRACION"), "X", ""))
            .SubItems.Add(IIf(xmlNodo.GetAttribute("DISCURSO"), "X", ""))
            'Con lo siguiente se completan las columnas del listview.
            .SubItems.Add(xmlNodo.GetAttribute("NOMBRE"))
            ' These three empty subitems reserve columns 5, 6 and 7, which LoadAOList writes and
            ' CleanAOItem clears.
            .SubItems.Add(CStr(Nothing))
            .SubItems.Add(CStr(Nothing))
            .SubItems.Add(CStr(Nothing))
        End With
    End Sub
#End Region
#Region "Eventos de botones."
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        lvLista.BeginUpdate()
        ' Columns 0, 5 and 6 hold numbers, column 7 holds a date, and the rest sort as text.
        If e.Column = 0 OrElse e.Column = 5 OrElse e.Column = 6 Then
            LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Numero, SortOrder.None)
        ElseIf e.Column = 7 Then
            LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
        Else
            LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
        lvLista.EndUpdate()
    End Sub
    Private Sub LoadIcons()
        btBuscar.Image = LoadImg(eImage.iBuscar)
        btPrintList.Image = LoadImg(eImage.iPreview)
        btCerrar.Image = LoadImg(eImage.iClose)
    End Sub

    Private Sub btPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintList.Click
        HTML_Listview(lvLista, Me.Text)
    End Sub
    ''' <summary>
    ''' Sets the title first, because btPrintList_Click passes Me.Text to the HTML output.
    ''' </summary>
    Public Sub ViewList()
        Me.Text = "Control de Aspectos de Oratoria"
        btPrintList_Click(Nothing, Nothing)
    End Sub
#End Region
    Private Sub LoadAOList()
        lvLista.BeginUpdate()
        ' Resets the counters so that repeated searches do not add onto earlier totals.
        CleanAOItem()
        Dim AOItem As ListViewItem
        Dim xmlNodo As Xml.XmlElement
        ' Only assignment nodes whose FECHA contains one of the month/year strings from LoadXPath
        ' are visited.
        For Each xmlNodo In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[" & LoadXPath() & "]")
            If xmlNodo.GetAttribute("ID_ASP") <> Nothing Then
                AOItem = LoadAOItem(xmlNodo.GetAttribute("ID_ASP"))
                ' Assignments whose ID_ASP matches no row are ignored.
                If AOItem Is Nothing Then Continue For
                ' An empty cell means this is the first hit, so counting starts at "1".
                If AOItem.SubItems(5).Text = Nothing Then
                    AOItem.SubItems(5).Text = "1"
                Else
                    AOItem.SubItems(5).Text = (CInt(AOItem.SubItems(5).Text) + 1).ToString
                End If

                ' Column 6 counts only the assignments whose CONCLUSION converts to False.
                If Not CBool(xmlNodo.GetAttribute("CONCLUSION")) Then
                    If AOItem.SubItems(6).Text = Nothing Then
                        AOItem.SubItems(6).Text = "1"
                    Else
                        AOItem.SubItems(6).Text = (CInt(AOItem.SubItems(6).Text) + 1).ToString
                    End If
                End If

                ' Each hit overwrites the date, so the cell keeps the FECHA of the last matching
                ' node in document order, which need not be the latest date.
                AOItem.SubItems(7).Text = xmlNodo.GetAttribute("FECHA")
            End If
        Next
        lvLista.EndUpdate()
    End Sub

    Private Function LoadXPath() As String
        'Mostrará desde el último mes hasta el mes actual.
        Dim Fecha As Date = CDate("1/" & nudMesActual.Value.ToString & "/" & nudAnnoActual.Value.ToString)
        Dim Mes As Integer = nudMesActual.Value
        Dim Anno As Integer = nudAnnoActual.Value
        Dim XPath As String
        ' Adds one contains() term per month in nudMeses, joined by " or ". The first term uses
        ' the chosen month and year, and later terms use whatever Mes and Anno are after
        ' LessMonth. If nudMeses is 0, the function returns "()".
        For i As Integer = 1 To nudMeses.Value
            If i > 1 Then XPath &= " or "
            XPath &= "contains(@FECHA,'" & NumberSTR(Mes, 2) & "/" & Anno.ToString & "')"

            LessMonth(Fecha, i, Anno, Mes)
        Next

        Return "(" & XPath & ")"
    End Function

    ''' <summary>
    ''' A linear scan that returns the first row whose text equals Id, or Nothing.
    ''' </summary>
    Private Function LoadAOItem(ByVal Id As String) As ListViewItem
        Dim AOItem As System.Windows.Forms.ListViewItem
        For Each AOItem In lvLista.Items
            If AOItem.Text = Id Then Return AOItem
        Next
        Return Nothing
    End Function
    Private Sub btBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBuscar.Click
        LoadAOList()
    End Sub
    Private Sub CleanAOItem()
        For Each AOItem As System.Windows.Forms.ListViewItem In lvLista.Items
            AOItem.SubItems(5).Text = Nothing
            AOItem.SubItems(6).Text = Nothing
            AOItem.SubItems(7).Text = Nothing
        Next
    End Sub
    Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLista.SelectedIndexChanged
    End Sub

    Private Sub frmAOControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
    End Sub
End Class
