' Shows the child elements of the caller-supplied xmlListaValores as rows in a ListView, so the
' user can pick one. The caller must set xmlListaValores before the form loads, because the Load
' handler builds the list from it at once. Three checkboxes add XPath conditions, and the search
' box narrows rows by the text "ID - NOMBRE". Each change reloads the list from the XML. Accepting
' copies the chosen row's ID and name into sValorId and sValorText, which the caller reads after
' the form closes. Cancelling leaves both as Nothing.
Imports System.Xml
Imports melteLix

Public Class frmListaAO

    ''' <summary>
    ''' Set to the selected row's ID by Accept. Reset to Nothing on Cancel or when the selection is
    ''' cleared.
    ''' </summary>
    Public sValorId As String
    Public sValorText As String

    Public bSort As Boolean = True
    ''' <summary>
    ''' When False, the Load handler hides the three filter checkboxes, so only the text search is
    ''' shown.
    ''' </summary>
    Public bSeleccionarDisc As Boolean = False

    Public xmlListaValores As XmlElement

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        Call AddSoundEvent(Me)
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call TouchAjust(Me)
    End Sub

 
#Region "Control Eventos"
    Private Sub SelectValues()
        If lvValor.SelectedItems.Count > 0 Then
            sValorId = lvValor.SelectedItems(0).Text
            ' SubItem 0 is the ID itself and SubItems 1 to 3 are the flag columns, so index 4 is
            ' NOMBRE.
            sValorText = lvValor.SelectedItems(0).SubItems(4).Text
        End If
    End Sub

    Private Sub LoadValues(Optional ByVal Text As String = Nothing)
        Dim Item As ListViewItem
        Dim Filtro As String = Nothing
        ' Each checked box adds one condition, joined with "and". For example, Lectura plus
        ' Discurso gives "*[@LECTURA='TRUE' and @DISCURSO='TRUE' ]". XPath compares strings
        ' exactly, so only the value TRUE in upper case matches.
        If ckLectura.Checked OrElse ckDemostracion.Checked OrElse ckDiscurso.Checked Then
            If ckLectura.Checked Then Filtro = "@LECTURA='TRUE' "
            If ckDemostracion.Checked Then
                If Filtro = Nothing Then
                    Filtro = "@DEMOSTRACION='TRUE' "
                Else
                    Filtro += "and @DEMOSTRACION='TRUE' "
                End If
            End If
            If ckDiscurso.Checked Then
                If Filtro = Nothing Then
                    Filtro = "@DISCURSO='TRUE' "
                Else
                    Filtro += "and @DISCURSO='TRUE' "
                End If
            End If
            Filtro = "*[" + Filtro + "]"
        Else
            ' With no box checked, every child element is taken.
            Filtro = "*"
        End If

        ' Rows are cleared on every reload, so any earlier selection is lost and
        ' SelectedIndexChanged may reset the stored values.
        lvValor.Items.Clear()
        lvValor.BeginUpdate()
        Dim pID As String
        Dim pNombre As String
        For Each Ao As XmlElement In xmlListaValores.SelectNodes(Filtro)
            ' A row is kept when the flag is off, when ACTIVO is empty, or when ACTIVO converts to
            ' True. GetAttribute returns an empty string for a missing attribute, so a missing
            ' ACTIVO counts as active.
            If bSoloAOActivo = False OrElse Ao.GetAttribute("ACTIVO") Is Nothing OrElse Ao.GetAttribute("ACTIVO") = "" OrElse CBool(Ao.GetAttribute("ACTIVO")) = True Then
                pID = Ao.GetAttribute("ID")
                pNombre = Ao.GetAttribute("NOMBRE")
                If Text <> Nothing Then
                    ' The search text is matched anywhere in "ID - NOMBRE", e.g. "12 - LECTURA".
                    ' Characters such as *, ?, # and [ in the text act as Like wildcards.
                    ' A pattern that Like rejects, such as an unclosed [, is matched as plain text.
                    Dim bCoincide As Boolean
                    Try
                        bCoincide = (pID + " - " + pNombre.ToUpper) Like "*" + Text.ToUpper + "*"
                    Catch ex As ArgumentException
                        bCoincide = (pID + " - " + pNombre.ToUpper).Contains(Text.ToUpper)
                    End Try
                    If bCoincide Then
                        Item = lvValor.Items.Add(pID)
                        ' The flag columns show "X" for a true attribute and stay blank otherwise.
                        Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("LECTURA")), "X", ""))
                        Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("DEMOSTRACION")), "X", ""))
                        Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("DISCURSO")), "X", ""))
                        Item.SubItems.Add(pNombre)
                    End If
                Else
                    Item = lvValor.Items.Add(pID)
                    Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("LECTURA")), "X", ""))
                    Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("DEMOSTRACION")), "X", ""))
                    Item.SubItems.Add(IIf(CBool(Ao.GetAttribute("DISCURSO")), "X", ""))
                    Item.SubItems.Add(pNombre)
                End If
            End If

        Next
        ' When bSort is set, the list is ordered by the ID column, compared as numbers, in
        ' ascending order.
        If bSort Then Call LViewOrder(lvValor, 0, ListViewColumnSort.TipoCompare.Numero, SortOrder.Ascending)
        Call ChangeAOColumnColor(lvValor, 1, 2, 3)
        lvValor.EndUpdate()
    End Sub

    Private Sub frmListado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadValues()
        Call LoadIcons()
        ' The unused checkbox area is reclaimed: the search box is stretched to the list's left
        ' edge and width.
        If Not bSeleccionarDisc Then
            ckLectura.Visible = False
            ckDemostracion.Visible = False
            ckDiscurso.Visible = False
            txtBuscar.Left = lvValor.Left
            txtBuscar.Width = lvValor.Width
        End If
    End Sub

    'Carga todos los iconos del formulario
    Private Sub LoadIcons()
        btAceptar.Image = LoadImg(eImage.iClose)
        btCancelar.Image = LoadImg(eImage.iCancel)
    End Sub

    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        ' The values are taken before closing, so the caller sees them once the form returns.
        Call SelectValues()
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        sValorId = Nothing
        sValorText = Nothing
        Me.Close()
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Call LoadValues(txtBuscar.Text)
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Pressing Enter in the search box accepts only when the filter leaves exactly one row.
        ' That row is selected first, which enables Accept through SelectedIndexChanged.
        If e.KeyChar = vbCr Then
            If lvValor.Items.Count = 1 Then
                lvValor.Items.Item(0).Selected = True
                If btAceptar.Enabled Then Call btAceptar_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub lvValor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvValor.SelectedIndexChanged
        If lvValor.SelectedItems.Count > 0 Then
            btAceptar.Enabled = True
        Else
            ' Clearing the selection wipes any earlier choice, so closing without a selection
            ' yields Nothing.
            sValorId = Nothing
            sValorText = Nothing
            btAceptar.Enabled = False
        End If
    End Sub

    Private Sub lvValor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvValor.DoubleClick
        ' This calls the Accept handler directly, without checking whether Accept is enabled.
        ' SelectValues then copies values only if a row is selected.
        Call btAceptar_Click(sender, e)
    End Sub


    Private Sub lvValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lvValor.KeyPress
        If e.KeyChar = vbCr Then
            Call btAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub lvValor_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvValor.ColumnClick
        ' Column 0 holds numeric IDs and is compared as numbers; the other columns are compared as
        ' strings.
        If e.Column = 0 Then
            Call LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Numero, SortOrder.None)
        Else
            Call LViewOrder(lvValor, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub

    Private Sub ckLectura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLectura.CheckedChanged
        ' The current search text is passed along, so the checkbox filter and the text filter
        ' apply together.
        Call LoadValues(txtBuscar.Text)
    End Sub

    Private Sub ckDemostracion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDemostracion.CheckedChanged
        Call LoadValues(txtBuscar.Text)
    End Sub

    Private Sub ckDiscurso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDiscurso.CheckedChanged
        Call LoadValues(txtBuscar.Text)
    End Sub
#End Region

End Class
