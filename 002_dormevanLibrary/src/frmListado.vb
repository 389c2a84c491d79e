' Shows a pick-list dialog that fills a ListView from the child elements of an XML element and
' hands the chosen row back through public fields. Callers set xmlListaValores and the attribute
' names before showing the form, then read sValorId and sValorText after it closes. Typing in
' txtBuscar rebuilds the list through LoadValues with a wildcard filter. Enter, double-click or
' the accept button all go through btAceptar_Click and SelectValues. When bDate is set, the list
' is skipped and the date picked in mcDate is returned as text.
Imports System.Linq

Public Class frmListado
    Public sValorId As String 'Retorna el Id del Valor 
    Public sValorText As String 'Retorna la Descripción del Valor
    Public TipoBusqueda As TypeSearch
    ''' <summary>
    ''' Changes how sAttDetalle2 is used. When False, its value is added to the second column's
    ''' text. When True, it is shown in a third column of its own.
    ''' </summary>
    Public bViewLast As Boolean = False
    Public bSort As Boolean = True
    ''' <summary>
    ''' In date mode only sValorText is written, as a short date string; sValorId keeps whatever
    ''' value it had.
    ''' </summary>
    Public bDate As Boolean = False
    Public sAttId As String, sAttDetalle As String, sAttDetalle2 As String = Nothing, sAttDetalle3 As String = Nothing 'Valores que corresponden a los Atributos del Nodo
    Public xmlListaValores As System.Xml.XmlElement
    Public Enum TypeSearch 'Tipos de Listados
        Estudiantes = 1
        Discursos = 2
        Marcos = 3
        Aspectos = 4
        EstudiantesSinVer = 5
        DiasSemana = 6
    End Enum
    ''' <summary>
    ''' Holds the last pointer position, so the tooltip is looked up again only after the mouse has
    ''' really moved.
    ''' </summary>
    Dim X As Long, Y As Long 'Coordenadas de la posición del Puntero del mouse

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        AddSoundEvent(Me)
        TouchAjust(Me)
    End Sub

    ''' <summary>
    ''' Takes the first selected row, with the Id from column 0 and the text from subitem 1. If
    ''' nothing is selected, both fields stay as they were.
    ''' </summary>
    Private Sub SelectValues()
        If Not bDate Then ' Selecciono el Valor
            If lvValor.SelectedItems.Count > 0 Then
                sValorId = lvValor.SelectedItems.Item(0).Text
                sValorText = lvValor.SelectedItems.Item(0).SubItems(1).Text
            End If
        Else
            sValorText = mcDate.SelectionStart.ToShortDateString()
        End If
    End Sub

    Private Sub LoadValues(Optional ByVal Text As String = Nothing)
        Dim xml As System.Xml.XmlElement
        Dim lvItem As ListViewItem
        Dim Id As String, Detalle As String
        lvValor.Items.Clear()
        lvValor.BeginUpdate()
        For Each xml In xmlListaValores.ChildNodes
            Id = xml.GetAttribute(sAttId)
            Detalle = xml.GetAttribute(sAttDetalle) 'Nombres de los Atributos a concidenrar
            ' Example: with sAttDetalle2 set and bViewLast False, "Ana" and "Pérez" become "Ana
            ' Pérez" in the second column.
            If Not bViewLast Then
                If sAttDetalle2 <> Nothing Then 'Si el valor a Mostrar esta en 2 campos
                    Detalle &= " " & xml.GetAttribute(sAttDetalle2) 'Concuenta el segundo Dato
                End If
            End If
            ' In VB an empty string compares equal to Nothing, so an empty search box loads every
            ' entry.
            If Text <> Nothing Then 'Si hay un Filtro
                Try
                    ' The & operator binds tighter than Like, so the whole "Id - DETAIL" string is
                    ' matched. Only the detail part is upper-cased, not the Id. Example: "12 -
                    ' ANA" Like "*AN*" is True. Characters such as ?, # and * typed by the user
                    ' act as wildcards.
                    If (Id & " - " & Detalle.ToUpper() Like "*" & Text.ToUpper() & "*") Then
                        lvItem = lvValor.Items.Add(Id) 'Id
                        lvItem.SubItems.Add(Detalle) 'Detalle
                        If bViewLast Then
                            lvItem.SubItems.Add(xml.GetAttribute(sAttDetalle2)) 'Detalle
                        End If
                    End If
                Catch ex As ArgumentException
                    ' Patrón incompleto: la entrada no se muestra
                End Try
            Else
                lvItem = lvValor.Items.Add(Id) 'Id
                lvItem.SubItems.Add(Detalle) 'Detalle
                If bViewLast Then
                    lvItem.SubItems.Add(xml.GetAttribute(sAttDetalle2)) 'Detalle
                End If
            End If
        Next
        ' After each reload, rows are sorted ascending by the description column.
        If bSort Then LViewOrder(lvValor, 1, ListViewColumnSort.TipoCompare.Cadena, SortOrder.Ascending) '1 Por el orden para las Descripciones
        lvValor.EndUpdate()
    End Sub

    Private Sub frmListado_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ResizeForm()
        ' The disabled-category rows are removed before LoadValues runs, so only the reduced XML
        ' is ever listed.
        If Not bShowDisableList Then
            If TipoBusqueda = TypeSearch.Estudiantes Or _
                TipoBusqueda = TypeSearch.EstudiantesSinVer Then 'Si el tipo de busqueda es de Estudiantes y NO se ve los Deshabilitados, filtro la lista
                FiltraLista()
            End If
        End If
        If Not bDate Then
            LoadValues()
        End If
        LoadIcons()
        ' The detail button is shown for every type except 0, EstudiantesSinVer and DiasSemana.
        ' Its handler acts only for Estudiantes and Aspectos.
        If Not (TipoBusqueda = 0 Or _
            TipoBusqueda = TypeSearch.EstudiantesSinVer Or _
            TipoBusqueda = TypeSearch.DiasSemana) Then btDetalle.Visible = True
    End Sub

    Private Sub LoadIcons()
        btAceptar.Image = LoadImg(eImage.iClose)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btDetalle.Image = LoadImg(eImage.iBuscar)
    End Sub

    Private Sub btAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAceptar.Click
        SelectValues()
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancelar.Click
        ' Both results are cleared, so the caller sees Nothing after a cancel.
        sValorId = Nothing
        sValorText = Nothing
        Me.Close()
    End Sub

    Private Sub ResizeForm()
        If Not bDate Then
            lvValor.Columns.Add("", 150, HorizontalAlignment.Right)
        End If
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuscar.TextChanged
        LoadValues(txtBuscar.Text)
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Enter with exactly one match left selects that row and accepts it, but only while the
        ' accept button is enabled.
        If e.KeyChar = Chr(13) Then
            If lvValor.Items.Count = 1 Then
                lvValor.Items(0).Selected = True
                If btAceptar.Enabled Then
                    btAceptar_Click(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub btDetalle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btDetalle.Click
        ' f is declared as Object, so Show and VerSeguimiento are called late-bound. For
        ' Estudiantes the selected row's Id is passed on.
        Dim f As Object
        Select Case TipoBusqueda
            Case TypeSearch.Estudiantes
                If Me.lvValor.SelectedItems.Count > 0 Then
                    f = New frmSeguimiento
                    f.Show()
                    f.VerSeguimiento(Me.lvValor.SelectedItems.Item(0).Text)
                End If
                Exit Sub

            Case TypeSearch.Aspectos
                f = New frmMantAspec
                f.Show()
                Exit Sub

        End Select


    End Sub

    ''' <summary>
    ''' Cuts a trailing parenthesised part. Example: "Ana (x)" finds "(" at position 5 and returns
    ''' "Ana ", keeping the space. Text that does not end in ")", or has no "(", is returned
    ''' unchanged.
    ''' </summary>
    Private Function CleanText(ByVal Text As String) As String 'Limpia el texto de la adicional
        If Mid(Text, Text.Length, 1) = ")" Then
            For i As Integer = Text.Length To 1 Step -1
                If Mid(Text, i, 1) = "(" Then
                    Text = Mid(Text, 1, i - 1)
                    Exit For
                End If
            Next
        End If
        Return Text
    End Function

    Private Sub lvValor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvValor.SelectedIndexChanged
        If lvValor.SelectedItems.Count > 0 Then
            btAceptar.Enabled = True
        Else
            ' When the selection becomes empty, both results are cleared and accepting is blocked.
            sValorId = Nothing
            sValorText = Nothing
            btAceptar.Enabled = False
        End If
    End Sub

    Private Sub lvValor_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvValor.DoubleClick
        btAceptar_Click(sender, e)
    End Sub

    Private Sub lvValor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lvValor.KeyPress
        If e.KeyChar = Chr(13) Then
            btAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub lvValor_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lvValor.ColumnClick
        ' Column 0 (the Id) is compared as numbers and the other columns as strings.
        If e.Column = 0 Then
            LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Numero, SortOrder.None)
        Else
            LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub

    Private Sub lvValor_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvValor.MouseMove
        If (X <> e.X OrElse Y <> e.Y) Then
            Dim it As ListViewItem
            X = e.X
            Y = e.Y
            it = lvValor.GetItemAt(e.X, e.Y)
            If Not (it Is Nothing) Then
                ' Over a row, the tooltip shows its subitem 1 text. Over empty space it keeps its
                ' last text.
                If it.Text <> Nothing Then
                    ToolTip1.SetToolTip(lvValor, it.SubItems(1).Text)
                Else
                    ToolTip1.RemoveAll()
                End If
            End If
        End If
    End Sub

    Private Sub FiltraLista()
        Dim xmlData As System.Xml.XmlElement
        Dim xmlDataOut As System.Xml.XmlElement
        ' Works on a deep clone, so the element the caller passed in is not changed; the field is
        ' then pointed at the clone.
        xmlDataOut = xmlListaValores.CloneNode(True)

        ' Picks the direct children whose ID_CAT attribute equals the trimmed disabled category.
        ' ToList copies the matches first, so removing them does not disturb the loop.
        For Each xmlData In xmlDataOut.SelectNodes("*[@ID_CAT='" & nDisableCategory.ToString.Trim & "']").Cast(Of System.Xml.XmlElement)().ToList()
            xmlDataOut.RemoveChild(xmlData)
        Next
        xmlListaValores = xmlDataOut
    End Sub
End Class
