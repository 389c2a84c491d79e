' Imports a program file (an XML .imp file) into the in-memory school document XML_SCHOOL, merging
' its PROGRAMAS parts and CANTICOS entries after moving each date to the school weekday with
' NearWeekDay. The user picks the file with btSelect, or a caller sets ActFile so Load starts the
' import at once. The bSaved and bAllSaved flags record unsaved changes until Guardar writes
' DATA.xml and SCHOOL.xml. Cancelar, or a declined prompt on close, instead marks everything saved
' and calls LoadTotalData.
Imports System.Xml
Imports System.IO
Imports dormevan.Library.modFunction
Public Class frmEscImport
    ''' <summary>
    ''' XML_Datos and XML_Datos_Cant hold the PROGRAMAS and CANTICOS elements of XML_SCHOOL, so
    ''' anything appended to them changes that shared document directly.
    ''' </summary>
    Dim XML_Datos As XmlElement
    Dim XML_Datos_Cant As XmlElement
    Dim XML_TMP As XmlElement
    ''' <summary>
    ''' Both flags are cleared by an import and set again by Guardar, Cancelar or a discard on
    ''' close; bAllSaved is also handed to FormDisposing.
    ''' </summary>
    Dim bSaved As Boolean = True
    Dim bAllSaved As Boolean = True
    Dim bInit As Boolean = True
    Dim bNuevo As Boolean = False
    Dim sIdAsp As String = Nothing

    Dim Item, ItemD As ListViewItem
    Private Const NODO As String = "PROGRAMAS", NODO_Hijo As String = "PROGRAMA"
    Private Const NODO_Cant As String = "CANTICOS", NODO_Hijo_Cant As String = "CANTICO"

    ''' <summary>
    ''' Full path of a file to import automatically on Load; when set, Guardar deletes it after
    ''' saving.
    ''' </summary>
    Public ActFile As String = ""
    Public Sub New()
        InitializeComponent()
        Call dormevan.Library.modFunction.AddSoundEvent(Me)
    End Sub
    Private Sub frmEscProgImport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Call dormevan.Library.modFunction.FormDisposing(Me, bAllSaved, True)
    End Sub
    Private Sub frmEscProgImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bInit = False
        Call LoadIcons()
        Call LoadData()
        ' Lets the form paint before the confirmation boxes of the automatic import appear.
        Application.DoEvents()
        If Not ActFile = Nothing Then
            ' Tag holds the full path that btImportar_Click loads, while Text shows only the file
            ' name.
            txtFile.Tag = ActFile
            txtFile.Text = Path.GetFileName(ActFile)
            Call btImportar_Click(sender, e)
        End If
    End Sub
    Private Sub LoadData()
        bInit = True
        XML_Datos_Cant = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO_Cant)
        XML_Datos = XML_SCHOOL.DocumentElement.SelectSingleNode(NODO)
        bInit = False
    End Sub
    Private Sub LoadIcons()
        btCerrar.Image = dormevan.Library.modFunction.LoadImg(2)
        btImportar.Image = dormevan.Library.modFunction.LoadImg(35)
    End Sub
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' Any answer other than No saves. When bSaveOnClose is False no question is asked and
            ' the changes are discarded.
            If bSaveOnClose AndAlso MessageBox.Show("Aún no a guardado los cambios realizados." + ControlChars.Lf + "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                Call Guardar()
            Else
                bSaved = True
                bAllSaved = True
                Call LoadTotalData()
            End If
        End If
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
    Sub Guardar()
        '*** Variables para el guardado de los datos
        Dim PROG As New XmlDocument
        Dim bQuery As Boolean = False
        '*** Guarda los datos al archivo xml
        Me.Cursor = Cursors.WaitCursor
        ' Both files are written next to the executable and overwritten each time.
        XML_DATA.Save(System.Windows.Forms.Application.StartupPath + "\DATA.xml")
        XML_SCHOOL.Save(System.Windows.Forms.Application.StartupPath + "\SCHOOL.xml")
        bSaved = True
        bAllSaved = True
        '*** Borra el archivo temporal
        If Not ActFile = Nothing Then
            Try
                File.Delete(ActFile)
            Catch ex As Exception
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Dim XML As New XmlDocument
        Dim PROGRAMA As XmlElement
        Dim PARTE, PARTES As XmlElement
        Dim TMP As XmlElement
        Dim S As String = Nothing
        Dim n As Integer = 0

        Try
            If txtFile.Text <> "" Then
                ' With no resolver, loading does not fetch external DTDs or entities named in the
                ' file.
                XML.XmlResolver = Nothing
                XML.Load(txtFile.Tag)
            Else
                Exit Sub
            End If
            '*** Obtiene las fechas que contiene el documento
            PROGRAMA = XML.DocumentElement.SelectSingleNode(NODO_Cant)
            For Each PARTE In PROGRAMA.ChildNodes
                ' Dates are laid out three per line: with five dates, S becomes "d1   d2   d3   "
                ' then a line feed and "d4   d5   ".
                If n = 3 Then
                    S += ControlChars.Lf
                    n = 0
                End If
                S += PARTE.GetAttribute("FECHA") + "   "
                n += 1
            Next
            '*** Muestra el mensaje de confirmación para la importación
            If MessageBox.Show("¿Desea importar las partes del programa del mes?" + ControlChars.Lf + "Si la parte ya exise se actualizarán sus datos" + ControlChars.Lf + ControlChars.Lf + "Se agregará el programa para las fechas: " + ControlChars.Lf + S, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call InitWait()
                bAllSaved = False
                bSaved = False
                Call Wait("Agregando las partes del mes elegido")
                ' *** Importa los datos del programa para las semanas elegidas
                PARTES = XML.DocumentElement.SelectSingleNode(NODO)
                For Each PARTE In PARTES.ChildNodes
                    ' The date is shifted before matching, so it has to be the same shifted date
                    ' that is stored in XML_SCHOOL.
                    PARTE.SetAttribute("FECHA", NearWeekDay(PARTE.GetAttribute("FECHA"), dSchoolDay))
                    ' A part matches only on both ID and the shifted FECHA, so the same part in
                    ' another week is added as a new node.
                    TMP = XML_Datos.SelectSingleNode("*[@ID='" + PARTE.GetAttribute("ID") + "' and @FECHA='" + PARTE.GetAttribute("FECHA") + "' ]")
                    Application.DoEvents()
                    If TMP Is Nothing Then
                        ' ImportNode copies the element into XML_SCHOOL; a node from the loaded
                        ' file cannot be appended there directly.
                        XML_Datos.AppendChild(XML_SCHOOL.ImportNode(PARTE, True))
                    Else
                        XML_Datos.ReplaceChild(XML_SCHOOL.ImportNode(PARTE, True), TMP)
                    End If
                Next
                '*** Importa los datos de los cánticos para las fechas elegidas
                PROGRAMA = XML.DocumentElement.SelectSingleNode(NODO_Cant)
                For Each PARTE In PROGRAMA.ChildNodes
                    PARTE.SetAttribute("FECHA", NearWeekDay(PARTE.GetAttribute("FECHA"), dSchoolDay))
                    ' Chants are keyed by date only and are added only when that date is missing;
                    ' an existing entry is left unchanged, whereas parts are replaced.
                    TMP = XML_Datos_Cant.SelectSingleNode("*[@FECHA='" + PARTE.GetAttribute("FECHA") + "' ]")
                    If TMP Is Nothing Then
                        XML_Datos_Cant.AppendChild(XML_SCHOOL.ImportNode(PARTE, True))
                    End If
                Next
                Call CloseWait()
                ' Declining here leaves the merged data in memory and unsaved unless the user then
                ' confirms the cancel.
                If MessageBox.Show("Se han importado todos los datos exitosamente" + ControlChars.Lf + "Desea guardar los datos importados?" + ControlChars.Lf + ControlChars.Lf + "Todos los detalles del programa pueden ser modificados posteriormente con la opción Generar Programa", "Programa", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Call Guardar()
                    MessageBox.Show("Importación completa", "Actualización", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" + ControlChars.Lf + "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Call Cancelar()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Also reached when loading or parsing fails before any wait was shown.
            Call CloseWait()
            MsgBox(ex.Message)
        Finally
            ' The Finally runs on every path, including the Exit Sub for an empty file box and a
            ' declined prompt, so the dialog always closes (with ActFile, OpenUpdateData closes it
            ' once Load has run: an MDI child closed inside its own Load fails under Mono).
            Try
                If ActFile = Nothing Then Me.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub
    Public Sub Cancelar()
        ' Discarding keeps no partial state: the flags are reset first and LoadTotalData is then
        ' called.
        Call dormevan.Library.modFunction.InitWait()
        Call dormevan.Library.modFunction.Wait("Cargando datos del sistema")
        bSaved = True
        bAllSaved = True
        Call LoadTotalData()
        Call dormevan.Library.modFunction.CloseWait()
    End Sub
    Private Sub btSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelect.Click
        Try
            ' Cancelling the dialog leaves the earlier selection in txtFile unchanged.
            OpenFileDialog1.Filter = "DORMEVAN Import Files (*.imp)|*.imp"
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
                txtFile.Tag = OpenFileDialog1.FileName
                txtFile.Text = Path.GetFileName(OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
