' A Windows Forms screen that loads assignment records from an XML export into a list view, lets
' the user sort and delete rows, and prints one sheet per row. Loading an export replaces the
' whole list. Each row stores its fields as subitems in a fixed order, and the print handler reads
' them back by index, so the load and print code must agree on that order. Printing runs in two
' passes: first each eligible row is sent to ImprimirAsignacion behind a wait display, then any
' row with extra text shows it in a modal frmTextoAdicional.
Imports System.Xml

Public Class frmPrintAsig

#Region "Contructor"

    Sub New()

        InitializeComponent()

        LoadImages()
        Culture()
        LoadConfig()

    End Sub

#End Region

#Region "Events"

    Private Sub frmPrintAsig_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load

        ' LoadImg is used here, after the constructor has already called LoadImages.
        LoadIcons()

    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btCerrar.Click

        Me.Close()

    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim oFrm As frmTextoAdicional
        Dim nIdEst As Integer = 0

        ' This checks the total row count, not the selection: every row in the list is printed,
        ' whether or not it is selected.
        If lvLista.Items.Count = 0 Then
            MessageBox.Show("Debe seleccionar al menos una asignación para realizar la impresión", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Ha decidido realizar la impresión de una o más hojas de asignación." & vbLf & vbLf & _
               "Asegurece de que la impresora (default) se encuentra encendida" & vbLf & _
               "y de que las hojas están correctamente colocadas" & vbLf & vbLf & vbLf & _
               "(Debe colocarlas de forma que el texto quede de cabeza y de frente a la impresión).", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then Exit Sub

        Try
            InitWait()
            Wait("Imprimiendo asignaciones", eWaitType.ePrint)

            lvLista.BeginUpdate()

            For Each obj As ListViewItem In lvLista.Items

                obj.Selected = True

                ' The Tag holds the ID_EST attribute; a missing Tag counts as 0. A non-numeric Tag
                ' makes CInt throw, which ends up in the Catch below.
                If obj.Tag <> Nothing Then nIdEst = CInt(obj.Tag) Else nIdEst = 0
                ' Rows whose id equals nIdSupEsc are skipped in both passes unless bPrintSubEsc is
                ' set.
                If nIdEst <> nIdSupEsc OrElse bPrintSubEsc Then
                    ' SubItems(0) is the item text, so index n is the nth Add in btLeerXML_Click.
                    ' The call passes FECHA, SIG_DIS (12), SALA (2), NOM_EST (3), NOM_AYU (8),
                    ' FUENTE (5), TITULO (4), ID_MAR (11), ID_ASP (10), MENSAJE (9), and True only
                    ' when VISITA (14) is "X".
                    If Not ImprimirAsignacion(obj.Text, obj.SubItems(12).Text, obj.SubItems(2).Text, _
                                                obj.SubItems(3).Text, obj.SubItems(8).Text, obj.SubItems(5).Text, _
                                                obj.SubItems(4).Text, obj.SubItems(11).Text, obj.SubItems(10).Text, _
                                                obj.SubItems(9).Text, IIf(obj.SubItems(14).Text = "X", True, False)) Then
                        ' A False result stops printing the remaining rows, but the extra-text
                        ' pass below still runs over every eligible row.
                        Exit For
                    End If
                End If

            Next

            ' The wait display is closed before the modal extra-text dialogs open.
            CloseWait()

            For Each obj As ListViewItem In lvLista.Items

                obj.Selected = True

                If obj.Tag <> Nothing Then nIdEst = CInt(obj.Tag) Else nIdEst = 0
                If nIdEst <> nIdSupEsc OrElse bPrintSubEsc Then
                    ' Index 15 is TEXTO_AD. Only rows with non-empty extra text get a dialog,
                    ' captioned with the date and NOM_EST.
                    If obj.SubItems(15).Text <> Nothing Then
                        oFrm = New frmTextoAdicional()
                        oFrm.Texto = obj.SubItems(15).Text
                        oFrm.Informacion = obj.Text & " " & obj.SubItems(3).Text
                        oFrm.ShowDialog()
                        oFrm.Dispose()
                    End If
                End If

            Next

            lvLista.EndUpdate()

            If (Not oFrm Is Nothing) Then oFrm.Dispose()
        Catch ex As Exception
            ' After a failure, the list is unfrozen and the wait display is closed before the
            ' error is reported.
            lvLista.EndUpdate()

            CloseWait()
            MessageBox.Show("Ocurrió un error en la Impresión: " & vbLf & ex.Message & vbLf & _
                            vbLf & "Revise lo que ocurrió antes de volver a intentar. Gracias.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Methods"

    Private Sub LoadIcons()

        btLeerXML.Image = LoadImg(eImage.iBuscar)
        btImprimir.Image = LoadImg(eImage.iPrint)
        btConfig.Image = LoadImg(eImage.iProcess)
        btTextoAdicional.Image = LoadImg(eImage.iTextSheet)
        btBorrar.Image = LoadImg(eImage.iDel)
        btCerrar.Image = LoadImg(eImage.iClose)

    End Sub

    Private Sub btBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        If lvLista.SelectedItems.Count > 0 Then
            If MessageBox.Show("¿Desea eliminar el (o los) registro(s) actual(es)?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                lvLista.BeginUpdate()
                For Each it As ListViewItem In lvLista.SelectedItems
                    lvLista.Items.Remove(it)
                    lvLista.Refresh()
                Next
                lvLista.EndUpdate()
            End If
        End If
        ' The count label is refreshed even when nothing was deleted.
        lblTotal.Text = "(" & lvLista.Items.Count.ToString & " hojas)"
    End Sub

    Private Sub lvLista_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLista.ColumnClick
        ' Column 0 holds FECHA and is compared as a date; every other column is compared as a
        ' string.
        If e.Column = 0 Then
            LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
        Else
            LViewOrder(lvLista, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
        End If
    End Sub

    Private Sub btTextoAdicional_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btTextoAdicional.Click
        Dim frm As New frmTextoAdicional

        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub btLeerXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLeerXML.Click
        Dim oDocXML As New XmlDocument()
        Dim oNodeXML As XmlElement
        Dim item As ListViewItem

        OpenFileDialog1.Filter = "DORMEVAN Export Files (*.dormevan)|*.dormevan"
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If OpenFileDialog1.FileName <> "" Then
            ' With no resolver set, external resources referenced by the file, such as DTDs, are
            ' not fetched.
            oDocXML.XmlResolver = Nothing
            oDocXML.Load(OpenFileDialog1.FileName)

            lvLista.BeginUpdate()

            ' Loading a file replaces any rows that are already in the list.
            lvLista.Items.Clear()

            ' Each child of the root element becomes one row. GetAttribute returns an empty string
            ' for any attribute that is missing.
            For Each oNodeXML In oDocXML.DocumentElement.ChildNodes

                ' The order of these Adds sets the subitem indexes that btImprimir_Click depends
                ' on.
                item = lvLista.Items.Add(oNodeXML.GetAttribute("FECHA"))
                item.Tag = oNodeXML.GetAttribute("ID_EST")

                item.SubItems.Add(oNodeXML.GetAttribute("NOM_DIS"))
                item.SubItems.Add(oNodeXML.GetAttribute("SALA"))
                item.SubItems.Add(oNodeXML.GetAttribute("NOM_EST"))
                item.SubItems.Add(oNodeXML.GetAttribute("TITULO"))
                item.SubItems.Add(oNodeXML.GetAttribute("FUENTE"))
                item.SubItems.Add(oNodeXML.GetAttribute("NOM_ASP"))
                item.SubItems.Add(oNodeXML.GetAttribute("NOM_MAR"))
                item.SubItems.Add(oNodeXML.GetAttribute("NOM_AYU"))
                item.SubItems.Add(oNodeXML.GetAttribute("MENSAJE"))
                item.SubItems.Add(oNodeXML.GetAttribute("ID_ASP"))
                item.SubItems.Add(oNodeXML.GetAttribute("ID_MAR"))
                item.SubItems.Add(oNodeXML.GetAttribute("SIG_DIS"))
                item.SubItems.Add(oNodeXML.GetAttribute("ENTREGADA"))
                item.SubItems.Add(oNodeXML.GetAttribute("VISITA"))
                item.SubItems.Add(oNodeXML.GetAttribute("TEXTO_AD"))
                item.Selected = True

                ' Rows not marked "X" as delivered get the ColorNoEntregada background.
                If oNodeXML.GetAttribute("ENTREGADA") <> "X" Then
                    item.BackColor = ColorNoEntregada
                End If

            Next
            lvLista.EndUpdate()
            lvLista.Refresh()

            lblTotal.Text = "(" & lvLista.Items.Count.ToString & " hojas)"
        End If

    End Sub

    Private Sub btConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConfig.Click
        Dim frm As New frmConfig

        ' The configuration form opens modally and blocks this screen until it is closed.
        frm.ShowDialog()
    End Sub

#End Region

End Class
