' Edits the named "sheet" configurations stored under the SHEETS element of the shared XML_CONFIG
' document. CargaHojas fills the combo with one item per sheet and selects the last one, which
' makes cboSheets_SelectedIndexChanged point xmlSheet at that sheet and call CargaHoja to load its
' fields into the sheet-field controls. Any field change goes through Fields_Changed, which calls
' ActualizaXML to write every field back into xmlSheet and then into xmlSheets, setting the
' bAllSaved dirty flag. Nothing reaches disk until btGuardar_Click saves CONFIG.xml, which
' btCerrar_Click offers before closing with unsaved changes.
Imports System.Xml
Imports dormevan.Library.Types
Imports melteLix

Public Class frmSheets

    Dim xmlSheets As XmlElement
    Dim xmlSheet As XmlElement
    Dim cboItem As dormevanMCComboBoxItem
    ''' <summary>
    ''' Dirty flag: cleared by a successful save or by discarding changes on close, and set by
    ''' adding, deleting or editing a sheet.
    ''' </summary>
    Dim bAllSaved As Boolean = True
    Dim bNew As Boolean = False


    Public Sub New()
        MyBase.new()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call LoadIcons()
        Call TouchAjust(Me)
        ' Runs after InitializeComponent so the Handles-wired SelectedIndexChanged already exists
        ' and loads the last sheet when CargaHojas selects it.
        call CargaHojas()
        Call AddSoundEvent(Me)
    End Sub

    Private Sub LoadIcons()
        btCerrar.Image = LoadImg(eImage.iClose)
        btGuardar.Image = LoadImg(eImage.iSave)
        btNueva.Image = LoadImg(eImage.iAdd)
        btBorrar.Image = LoadImg(eImage.iDel)
    End Sub

    Private Function CargaHojas()
        Try
            xmlSheets = XML_CONFIG.DocumentElement.selectSingleNode("SHEETS")
            cboSheets.Items.Clear()
            Dim n As XmlElement
            For Each n In xmlSheets.ChildNodes
                ' The sheet ID is kept in the item's second column; the selection and delete
                ' handlers read it back as col2 to find the XML node.
                cboSheets.Items.Add(New dormevanMCComboBoxItem(n.GetAttribute("NAME"), n.GetAttribute("ID"), "", ""))
            Next
            cboSheets.SelectedItem = cboSheets.Items(cboSheets.Items.Count() - 1)

        Catch ex As Exception

        End Try
    End Function
    Private Sub btNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNueva.Click
        Try

            Dim strName As String = InputBox("Digite el nombre de la nueva configuración", "Nueva", "Configuración Nueva")
            Dim strID As String

            ' In Visual Basic a string compared with Nothing is compared with "", so a cancelled
            ' InputBox or an empty name adds no sheet.
            If strName <> Nothing Then
                strID = NewID(xmlSheets, "ID")
                xmlSheet = XML_CONFIG.CreateElement("SHEET")
                xmlSheet.SetAttribute("ID", strID)
                xmlSheet.SetAttribute("NAME", strName)
                ' The new SHEET has no children, so CargaHoja takes its Else branch, initialises
                ' every field and writes the defaults into it.
                xmlSheets.AppendChild(xmlSheet)

                bAllSaved = False

                Call CargaHoja()
            End If
        Catch ex As Exception
            msgbox(ex.Message)
        End Try
    End Sub

    Private Sub cboSheets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSheets.SelectedIndexChanged
        Try
            cboItem = cboSheets.SelectedItem
            ' The ID is inserted unquoted, so an ID of 3 gives the XPath "*[@ID=3]" and is matched
            ' as a number.
            xmlSheet = xmlSheets.SelectSingleNode("*[@ID=" + cboSheets.SelectedItem.col2 + "]")
            Call CargaHoja()
        Catch ex As Exception
            msgbox(ex.Message)
        End Try
    End Sub

    Private Sub CargaHoja()
        Try
            lblNombre.Tag = xmlSheet.GetAttribute("ID")
            lblNombre.Text = xmlSheet.GetAttribute("NAME")
            ' A sheet with saved fields is loaded from its child nodes, looked up by the uppercase
            ' NAME that AddUpdateXML writes.
            If xmlSheet.ChildNodes.Count > 0 Then
                '' Los campos se cargan desde el xml de la hoja
                sfFecha.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='FECHA']"))
                sfAsignacion.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='ASIGNACION']"))
                sfSala1.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='SALA1']"))
                sfSala2.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='SALA2']"))
                sfSala3.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='SALA3']"))
                sfSalaMas.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='SALA+']"))
                sfEstudiante.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='ESTUDIANTE']"))
                sfAyudante.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='AYUDANTE']"))
                sfFuente.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='FUENTE']"))
                sfTitulo.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='TITULO']"))
                sfMarco.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='MARCO']"))
                sfAspecto.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='ASPECTO']"))
                sfMensaje.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='MENSAJE']"))
                sfMensaje2.FieldXML(xmlSheet.SelectSingleNode("*[@NAME='MENSAJE2']"))
            Else
                sfFecha.FieldInit()
                sfAsignacion.FieldInit()
                sfSala1.FieldInit()
                sfSala2.FieldInit()
                sfSala3.FieldInit()
                sfSalaMas.FieldInit()
                sfEstudiante.FieldInit()
                sfAyudante.FieldInit()
                sfFuente.FieldInit()
                sfTitulo.FieldInit()
                sfMarco.FieldInit()
                sfAspecto.FieldInit()
                sfMensaje.FieldInit()
                sfMensaje2.FieldInit()
                ' Writes the freshly initialised field values back so an empty sheet gets one
                ' child node per field.
                Call ActualizaXML()
            End If
        Catch ex As Exception
            msgbox(ex.Message)
        End Try
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click

        'Comprueba si se han guardado los cambios
        If bAllSaved = False Then
            Dim res As DialogResult = MessageBox.Show("Aún no a guardado los cambios realizados." + vbLf + "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res = DialogResult.No Then
                bAllSaved = True
                ' Discarding marks the form as saved and calls LoadTotalData before the form
                ' closes.
                Call LoadTotalData()
            Else
                Call btGuardar_Click(sender, e)
                ' btGuardar_Click leaves bAllSaved False when saving throws, so the form stays
                ' open instead of closing with lost changes.
                If bAllSaved = False Then Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Try
            XML_CONFIG.DocumentElement.ReplaceChild(xmlSheets, XML_CONFIG.DocumentElement.selectSingleNode("SHEETS"))
            ' The file is written to CONFIG.xml in the application's startup folder.
            Dim strfile As String = Application.StartupPath & "\CONFIG.xml"
            XML_CONFIG.Save(strfile)
            '' Recarga la configuración.
            Call LoadConfig()
            Call CargaHojas()
            bAllSaved = True
            MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            msgbox(ex.Message)
        End Try
    End Sub

#Region "Fields"

    Private Sub Fields_Changed() Handles sfAsignacion.Changed, sfFecha.Changed, sfMensaje2.Changed, sfMensaje.Changed, sfAspecto.Changed, sfMarco.Changed, sfTitulo.Changed, sfFuente.Changed, sfAyudante.Changed, sfEstudiante.Changed, sfSalaMas.Changed, sfSala3.Changed, sfSala2.Changed, sfSala1.Changed
        ' Ignores changes while no sheet is loaded, such as after the last sheet has been deleted.
        If xmlSheet Is Nothing Then Exit Sub
        bAllSaved = False
        Call ActualizaXML()
    End Sub

    ''' <summary>
    ''' Copies all fourteen field controls into xmlSheet in a fixed order, then puts a copy of the
    ''' sheet into xmlSheets.
    ''' </summary>
    Private Sub ActualizaXML()
        Try

            AddUpdateXML(sfFecha)
            AddUpdateXML(sfAsignacion)
            AddUpdateXML(sfSala1)
            AddUpdateXML(sfSala2)
            AddUpdateXML(sfSala3)
            AddUpdateXML(sfSalaMas)
            AddUpdateXML(sfEstudiante)
            AddUpdateXML(sfAyudante)
            AddUpdateXML(sfFuente)
            AddUpdateXML(sfTitulo)
            AddUpdateXML(sfMarco)
            AddUpdateXML(sfAspecto)
            AddUpdateXML(sfMensaje)
            AddUpdateXML(sfMensaje2)


            ' ImportNode makes a copy, so after the first call xmlSheet is no longer the node
            ' inside xmlSheets; finding the target by ID each time still replaces the current
            ' copy.
            xmlSheets.ReplaceChild(XML_CONFIG.ImportNode(xmlSheet, True), xmlSheets.selectSingleNode("*[@ID=" & xmlSheet.GetAttribute("ID") & "]"))

        Catch ex As Exception
            msgbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds or replaces one field node in xmlSheet, keyed by the field name in upper case, so each
    ''' field keeps one node per sheet.
    ''' </summary>
    Private Function AddUpdateXML(ByVal Field As dormevanSheetField)
        Try
            If xmlSheet.SelectSingleNode("*[@NAME='" & Field.FieldName.ToUpper & "']") Is Nothing Then
                ' ImportNode copies the control's XML into XML_CONFIG's document before it is
                ' inserted.
                xmlSheet.AppendChild(XML_CONFIG.ImportNode(Field.FieldXML, True))
            Else
                xmlSheet.ReplaceChild(XML_CONFIG.ImportNode(Field.FieldXML, True), xmlSheet.selectSingleNode("*[@NAME='" & Field.FieldName.ToUpper & "']"))
            End If
        Catch ex As Exception
            msgbox(ex.Message)
        End Try
    End Function

#End Region


    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Try
            If cboSheets.SelectedItem IsNot Nothing Then
                xmlSheet = xmlSheets.selectSingleNode("*[@ID=" + cboSheets.SelectedItem.col2 + "]")
                ' The sheet is removed only from the in-memory tree; it stays on disk until the
                ' next save.
                xmlSheets.RemoveChild(xmlSheet)
                bAllSaved = False
                MessageBox.Show("Configuración borrada", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Rebuilding the combo selects the last remaining sheet, which reloads xmlSheet
                ' and the fields through the selection handler.
                CargaHojas()
                ' With no sheets left nothing is selected, so the current sheet and its label are
                ' cleared by hand.
                If cboSheets.Items.Count = 0 Then
                    xmlSheet = Nothing
                    lblNombre.Tag = ""
                    lblNombre.Text = ""
                End If
            Else
                MessageBox.Show("Debe seleccionar la configuración a borrar", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            Call msgbox(ex.Message)
        End Try
    End Sub

End Class
