' A pick-list dialog that lets the user choose one row from an XML list, or a date from a calendar
' when bDate is set. The caller fills the public fields (the XML list, the attribute names and the
' flags) before showing the form, and reads sValorId and sValorText after it closes. On load, the
' form sizes itself for list or date mode, may drop entries of one category, and fills the list
' view. Typing in the search box rebuilds the list. Accepting copies the current selection or date
' into the results, and cancelling clears them.
Imports melteLix

Public Class frmListado

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These are the results the caller reads. Both are Nothing after a cancel or after the
    ''' selection is cleared. In date mode only sValorText is set.
    ''' </summary>
    Public sValorId As String
    Public sValorText As String
    Public TipoBusqueda As TypeSearch
    ''' <summary>
    ''' When this is True, the sAttDetalle2 value gets its own right-aligned third column instead of
    ''' being appended to the text.
    ''' </summary>
    Public bViewLast As Boolean = False
    Public bSort As Boolean = True
    Public bDate As Boolean = False
    Public sAttId As String
    Public sAttDetalle As String
    Public sAttDetalle2 As String = Nothing
    ''' <summary>
    ''' Each child element becomes one row. This must be set before Load unless bDate is True.
    ''' FiltraLista may replace it with a filtered copy.
    ''' </summary>
    Public xmlListaValores As System.Xml.XmlElement

    Enum TypeSearch As Integer
        Estudiantes = 1
        Discursos
        Marcos
        Aspectos
        EstudiantesSinVer
        DiasSemana
    End Enum
    ''' <summary>
    ''' In list mode, nothing is overwritten when no row is selected. In date mode sValorId keeps
    ''' whatever it held before.
    ''' </summary>
    Private Sub SelectValues()
        If Not bDate Then
            If lvValor.SelectedItems.Count > 0 Then
                sValorId = lvValor.SelectedItems(0).Text
                sValorText = lvValor.SelectedItems(0).SubItems(1).Text
            End If
        Else
            sValorText = mcDate.SelectionStart.ToShortDateString
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every row from xmlListaValores. With no Text, every element is shown.
    ''' </summary>
    Private Sub LoadValues(Optional ByVal Text As String = Nothing)
        lvValor.Items.Clear()
        lvValor.BeginUpdate()
        For Each xelValor As System.Xml.XmlElement In xmlListaValores.ChildNodes
            Dim sValue As String = xelValor.GetAttribute(sAttId)
            Dim sText As String = xelValor.GetAttribute(sAttDetalle)
            Dim liItem As ListViewItem
            ' Without a separate column, the second detail is joined to the text with a space, for
            ' example "Ana" and "Ruiz" give "Ana Ruiz".
            If Not bViewLast Then
                If sAttDetalle2 <> Nothing Then sText &= " " & xelValor.GetAttribute(sAttDetalle2)
            End If
            ' In VB, comparing with Nothing treats it as "", so an empty search box shows all
            ' rows.
            If Text <> Nothing Then
                Dim bMatch As Boolean = False
                Try
                    ' The search text is wrapped in * and matched with Like against "id - TEXT".
                    ' For example, id "12" and text "Ana" give "12 - ANA", which matches the
                    ' search "an". Characters such as ? or # typed by the user act as Like
                    ' wildcards.
                    bMatch = (sValue & " - " & sText.ToUpper) Like ("*" & Text.ToUpper & "*")
                Catch ex As ArgumentException
                    ' An incomplete pattern (for example an unclosed "[") matches nothing.
                End Try
                If bMatch Then
                    liItem = lvValor.Items.Add(sValue)
                    liItem.SubItems.Add(sText)
                    If bViewLast Then liItem.SubItems.Add(xelValor.GetAttribute(sAttDetalle2))
                End If
            Else
                liItem = lvValor.Items.Add(sValue)
                liItem.SubItems.Add(sText)
                If bViewLast Then liItem.SubItems.Add(xelValor.GetAttribute(sAttDetalle2))
            End If
        Next xelValor
        ' Sorts on column 1, the text, in ascending order.
        If bSort Then LViewOrder(lvValor, 1, ListViewColumnSort.TipoCompare.Cadena, SortOrder.Ascending)
        lvValor.EndUpdate()
    End Sub
    Private Sub frmListado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeForm()
        ' This runs before LoadValues so the removed category never reaches the list.
        If Not bShowDisableList AndAlso (TipoBusqueda = TypeSearch.Estudiantes OrElse TipoBusqueda = TypeSearch.EstudiantesSinVer) Then FiltraLista()
        If Not bDate Then LoadValues()
        LoadIcons()
    End Sub
    Private Sub LoadIcons()
        btAceptar.Image = LoadImg(eImage.iClose)
        btCancelar.Image = LoadImg(eImage.iCancel)
    End Sub
    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        SelectValues()
        Me.Close()
    End Sub
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        sValorId = Nothing
        sValorText = Nothing
        Me.Close()
    End Sub
    Private Sub ResizeForm()
        If Not bDate Then
            Me.Text = "Listado de Datos"
            mcDate.Visible = False
            lvValor.Visible = True
            txtBuscar.Visible = True
            Me.Width = 432
            Me.Height = 256
            btAceptar.Left = 376
            btAceptar.Top = 8
            btCancelar.Left = 376
            btCancelar.Top = 46
            ' This must agree with LoadValues, which adds a third subitem only when bViewLast is
            ' True.
            If bViewLast Then
                lvValor.Columns(1).Width = lvValor.Columns(1).Width - 80
                lvValor.Columns.Add("", 120, HorizontalAlignment.Right)
            End If
        Else
            Me.Text = "Fecha"
            txtBuscar.Visible = False
            mcDate.Left = 8
            mcDate.Top = 7
            mcDate.Visible = True
            lvValor.Visible = False
            Me.Width = 264
            Me.Height = 192
            btAceptar.Left = 200
            btAceptar.Top = 8
            btCancelar.Left = 200
            btCancelar.Top = 46
        End If
    End Sub
    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        LoadValues(txtBuscar.Text)
    End Sub
    Private Sub txtBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Enter accepts only when the filter leaves exactly one row. Selecting that row raises
        ' lvValor_SelectedIndexChanged, which sets the Enabled state checked on the next line.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If lvValor.Items.Count = 1 Then
                lvValor.Items(0).Selected = True
                If btAceptar.Enabled Then btAceptar_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' If the text ends in ")", it is cut just before the last "(". For example, "Ana (3)" has ")"
    ''' at position 7, "(" is found at position 5, and the result is "Ana " with the trailing space
    ''' kept.
    ''' </summary>
    Private Function CleanText(ByVal Text As String) As String
        If Mid(Text, Text.Length, 1) = ")" Then
            For lnCont As Integer = Text.Length To 1 Step -1
                If Mid(Text, lnCont, 1) = "(" Then
                    Text = Mid(Text, 1, lnCont - 1)
                    Exit For
                End If
            Next lnCont
        End If
        Return Text
    End Function
    ''' <summary>
    ''' Clearing the results here keeps a later accept from returning an earlier pick.
    ''' </summary>
    Private Sub lvValor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvValor.SelectedIndexChanged
        If lvValor.SelectedItems.Count > 0 Then
            btAceptar.Enabled = True
        Else
            sValorId = Nothing
            sValorText = Nothing
            btAceptar.Enabled = False
        End If
    End Sub
    Private Sub lvValor_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvValor.DoubleClick
        btAceptar_Click(sender, e)
    End Sub
    Private Sub lvValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lvValor.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then btAceptar_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Column 0 holds the ids and is compared as numbers; the other columns are compared as
    ''' strings.
    ''' </summary>
    Private Sub lvValor_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvValor.ColumnClick
        If e.Column = 0 Then
            LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Numero, SortOrder.None)
        Else
            LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub
    Private Sub lvValor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvValor.MouseMove
        ' The tooltip shows the text of the row under the pointer. Moving over blank space leaves
        ' the last tooltip in place.
        Dim x As ListViewItem = lvValor.GetItemAt(e.X, e.Y)
        If Not x Is Nothing Then
            If x.Text <> Nothing Then
                ToolTip1.SetToolTip(lvValor, x.SubItems(1).Text)
            Else
                ToolTip1.RemoveAll()
            End If
        End If
    End Sub
    Private Sub FiltraLista()
        ' The filter works on a deep clone so the caller's element is left untouched. The XPath
        ' picks direct children whose ID_CAT equals nDisableCategory.
        Dim xmlNewList As System.Xml.XmlElement = CType(xmlListaValores.CloneNode(True), System.Xml.XmlElement)
        Dim lstBorrar As New System.Collections.Generic.List(Of System.Xml.XmlElement)
        For Each xelElemento As System.Xml.XmlElement In xmlNewList.SelectNodes("*[@ID_CAT='" & nDisableCategory.ToString.Trim & "']")
            lstBorrar.Add(xelElemento)
        Next
        ' Matches are collected first and removed afterwards, so the node list is not changed
        ' while it is being walked.
        For Each xelElemento As System.Xml.XmlElement In lstBorrar
            xmlNewList.RemoveChild(xelElemento)
        Next
        xmlListaValores = xmlNewList
    End Sub
End Class
