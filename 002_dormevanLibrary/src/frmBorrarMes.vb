''' <summary>
''' Shows counts of records in the two in-memory XML documents, XML_DATA and XML_SCHOOL, and deletes
''' school records either for one month and year or all at once, depending on Tipo. Tipo must be set
''' before the form loads: Load lays out the form for the mode and, outside eBorrarMes, fills the
''' counts at once. btRun_Click builds an XPath filter in sPath, which the Borrar methods for
''' programs, parts, assignments, history and suggestions then read. The deletions stay in memory
''' until Guardar writes both documents to DATA.xml and SCHOOL.xml in the startup folder. bAllSaved
''' marks pending deletions, and closing, cancelling and disposal all consult or reset it.
''' </summary>
Public Class frmBorrarMes

    Public Enum eType
        eBorrarMes
        eInicializar
        eEstadisticas
        ResetCounter = eInicializar ' the names LM uses for these two modes
        ViewList = eEstadisticas
    End Enum
    ''' <summary>
    ''' Set by the caller before the form is shown; Load, the count methods and btRun_Click all
    ''' branch on it.
    ''' </summary>
    Public Tipo As eType = eType.eBorrarMes

    Private bSaved As Boolean = True
    ''' <summary>
    ''' False from a confirmed run until Guardar or a discard; btCerrar and btCancelar only prompt
    ''' while it is False.
    ''' </summary>
    Private bAllSaved As Boolean = True
    ''' <summary>
    ''' Relative XPath applied to each section's children by the date-filtered Borrar methods; it is
    ''' set only in btRun_Click, so Borrar must run after it.
    ''' </summary>
    Private sPath As String

    Public Sub New()

        ' Llamada necesaria para el Diseñador
        InitializeComponent()

        ' Aregue cualquier inicialización después de la llamada a InitializeComponent()
        TouchAjust(Me)

    End Sub

    Private Sub frmBorrarMes_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Passes the final saved state on, so a close that skipped saving still arrives here with
        ' bAllSaved False.
        FormDisposing(Me, bAllSaved, True)
    End Sub

    Private Sub frmBorrarMes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddSoundEvent(Me)
        LoadIcons()
        ' Defaults the filter to the current month and year; in eBorrarMes no counts appear until
        ' btEstadistica is clicked.
        nudAnnoActual.Value = Now.Year
        nudMesActual.Value = Now.Month
        If Tipo = eType.eInicializar Then
            ' Moves the list 30 pixels up and grows it by 30, so its bottom edge stays where it
            ' was.
            lvDatos.Top = lvDatos.Top - 30
            lvDatos.Height = lvDatos.Height + 30
            Me.Text = "Inicializar Datos del Sistema"
            btEstadistica_Click(sender, e)
        ElseIf Tipo = eType.eEstadisticas Then
            lvDatos.Top = lvDatos.Top - 30
            lvDatos.Height = lvDatos.Height + 30
            ' Statistics mode only reads: with cancel, save and run hidden, btCerrar takes btRun's
            ' place.
            btCancelar.Visible = False
            btGuardar.Visible = False
            btRun.Visible = False
            btCerrar.Location = btRun.Location
            Me.Text = "Estadísticas del Sistema"
            btEstadistica_Click(sender, e)
        End If
    End Sub

#Region " Form's functions "

    Private Sub LoadIcons()
        btRun.Image = LoadImg(eImage.iProcess)
        btEstadistica.Image = LoadImg(eImage.iBuscar)
        btGuardar.Image = LoadImg(eImage.iSave)
        btCancelar.Image = LoadImg(eImage.iCancel)
        btCerrar.Image = LoadImg(eImage.iClose)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. Catalog rows appear only in eEstadisticas, and the program,
    ''' part, assignment, rating, suggestion and history rows use the month filter only in
    ''' eBorrarMes. BeginUpdate and EndUpdate keep the list from redrawing once per added row.
    ''' </summary>
    Private Sub btEstadistica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEstadistica.Click
        InitWait()
        Wait("cargando estadísticas")
        lvDatos.BeginUpdate()
        lvDatos.Items.Clear()

        If Tipo = eType.eEstadisticas Then
            CargaDiscursos()
            CargaCategorias()
            CargaAO()
            CargaMarcos()
            CargaEstados()
        End If

        CargaProgramas()
        CargaPartes()
        CargaEstudiantes()
        CargaGrupos()

        CargaAsignaciones()
        CargaCalificaciones()

        CargaSugerencias()
        CargaHistoricos()

        AlternateRowColors(lvDatos, False)
        lvDatos.EndUpdate()
        CloseWait()
    End Sub

    Private Sub CargaDiscursos()
        ' Assumes a DISCURSOS section directly under the root; "*" counts only its element
        ' children.
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Tipos de Discursos")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaEstudiantes()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Estudiantes")
        ' This row starts checked in every mode, unlike the other catalog rows, which start
        ' unchecked.
        oItem.Checked = True
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaCategorias()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Categorias")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaAO()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ASPECTOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Aspectos de Oratoria")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaMarcos()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("MARCOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Marcos de Circunstancias")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaEstados()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ESTADOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Estados")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaSexo()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("SEXOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Sexos")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaGrupos()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("GRUPOS")
        Dim nCount As Integer = xe.SelectNodes("*").Count
        Dim oItem As ListViewItem = lvDatos.Items.Add("Grupos de Estudio del Libro")
        oItem.Checked = False
        oItem.SubItems.Add(nCount.ToString)
    End Sub

    Private Sub CargaProgramas()

        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        Dim nCount As Integer
        If Tipo = eType.eBorrarMes Then
            ' The filter is a substring test on the FECHA attribute text, not a date comparison: a
            ' child matches when its FECHA contains the NumberSTR text of the month, a slash, and
            ' the NumberSTR text of the year. The other modes count every child.
            nCount = xe.SelectNodes("*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If
        Dim oItem As ListViewItem = lvDatos.Items.Add("Semanas con programa de la escuela")
        oItem.SubItems.Add(nCount.ToString)
        ' Only in eInicializar does this row start checked; Borrar chooses what to delete from
        ' Tipo, not from these checks.
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub CargaPartes()
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        Dim nCount As Integer
        If Tipo = eType.eBorrarMes Then
            nCount = xe.SelectNodes("*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If
        Dim oItem As ListViewItem = lvDatos.Items.Add("Partes de la escuela")
        oItem.SubItems.Add(nCount.ToString)
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub CargaAsignaciones()
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        Dim nCount As Integer
        If Tipo = eType.eBorrarMes Then
            nCount = xe.SelectNodes("*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If
        Dim oItem As ListViewItem = lvDatos.Items.Add("Asignaciones de la escuela")
        oItem.SubItems.Add(nCount.ToString)
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub CargaHistoricos()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")

        Dim nCount As Integer
        If Tipo = eType.eBorrarMes Then
            nCount = xe.SelectNodes("*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If

        Dim oItem As ListViewItem = lvDatos.Items.Add("Asignaciones en el Histórico")
        oItem.SubItems.Add(nCount.ToString)
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub CargaSugerencias()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("SUGERENCIAS")

        Dim nCount As Integer
        If Tipo = eType.eBorrarMes Then
            nCount = xe.SelectNodes("*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If

        Dim oItem As ListViewItem = lvDatos.Items.Add("Sugerencias")
        oItem.SubItems.Add(nCount.ToString)
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub CargaCalificaciones()
        ' Reads the same ASIGNACIONES section with the same filter as CargaAsignaciones, so both
        ' rows show one number.
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        Dim nCount As Integer = 0
        Dim sDate As String = NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2)
        If Tipo = eType.eBorrarMes Then
            nCount += xe.SelectNodes("*[contains(@FECHA,'" & sDate & "')]").Count
        Else
            nCount = xe.SelectNodes("*").Count
        End If

        Dim oItem As ListViewItem = lvDatos.Items.Add("Calificaciones")
        oItem.SubItems.Add(nCount.ToString)
        If Tipo = eType.eInicializar Then
            oItem.Checked = True
        End If
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        If Not bAllSaved Then
            ' No discards: the flags are reset and LoadTotalData is called, as Cancelar does. Yes
            ' goes through btGuardar_Click, which asks again; declining there still closes with
            ' bAllSaved False.
            If MessageBox.Show("Aún no a guardado los cambios realizados." & Chr(10) & "¿Desea guardarlos antes de salir?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bSaved = True
                bAllSaved = True
                LoadTotalData()
            Else
                btGuardar_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        ' Nothing is written unless the user confirms this second prompt.
        If MessageBox.Show("¿Está seguro de que desea guardar todos los cambios?" & Chr(10) & "Este proceso es irreversible.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Guardar()
            MessageBox.Show("Datos guardados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites DATA.xml and SCHOOL.xml in the startup folder with the whole in-memory documents,
    ''' then marks everything saved. It is public, so callers outside the form can commit as well.
    ''' </summary>
    Public Sub Guardar()
        With XML_DATA
            .Save(Application.StartupPath & "\DATA.xml")
        End With
        With XML_SCHOOL
            .Save(Application.StartupPath & "\SCHOOL.xml")
        End With
        bSaved = True
        bAllSaved = True
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If Not bAllSaved Then
            If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & Chr(10) & "Esto hará que se carguen nuevamente.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancelar()
            End If
        Else
            MessageBox.Show("No hay cambios a ser cancelados", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub Cancelar()
        bSaved = True
        bAllSaved = True
        LoadTotalData()
        ' Empties the list, so the counts must be reloaded with btEstadistica after a cancel.
        lvDatos.Items.Clear()
    End Sub

    Private Sub btRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRun.Click

        Dim bShow As Boolean = False
        Dim sMessage As String = Nothing
        If Tipo = eType.eBorrarMes Then
            ' Same month/year substring filter the count methods use, so the numbers shown before
            ' the run match what gets removed.
            sPath = "*[contains(@FECHA,'" & NumberSTR(CInt(nudMesActual.Value), 2) & "/" & NumberSTR(CInt(nudAnnoActual.Value), 2) & "')]"
            sMessage = "¿Está seguro de que desea eliminar todos los datos de la escuela" & Chr(10) & "correspondientes a mes de " & MonthName(CInt(nudMesActual.Value), True) & " de " & nudAnnoActual.Value.ToString & "?" & Chr(10) & Chr(10) & "Este proceso limpiará todos los datos del mes" & Chr(10) & " (partes, asignaciones, calificaciones, sugerencias, históricos)"
        ElseIf Tipo = eType.eInicializar Then
            ' "*" selects every child, so each date-filtered Borrar method empties its whole
            ' section.
            sPath = "*"
            sMessage = "¿Está seguro de que desea eliminar todos los datos de la escuela?" & Chr(10) & Chr(10) & "Este proceso limpiará todos los datos (excepto el programa mismo)" & Chr(10) & " (asignaciones, calificaciones, sugerencias, históricos)"
        End If

        ' Button2 makes No the default answer. The flags turn False only after Borrar returns,
        ' marking the in-memory deletions as unsaved.
        If MessageBox.Show(sMessage, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Borrar()
            bSaved = False
            bAllSaved = False
        End If

    End Sub

    ''' <summary>
    ''' Deletion order: assignments, history and suggestions first, then students and groups in
    ''' eInicializar, then the program question. Nothing here touches disk.
    ''' </summary>
    Private Sub Borrar()
        InitWait()
        Wait("Eliminando registros")

        ' Assignments, history and suggestions follow sPath. Students and groups below are not
        ' filtered by sPath: all of them go, and only when the whole system is initialized.
        BorrarAsignaciones()
        BorrarHistoricos()
        BorrarSugerencias()
        If Tipo = eType.eInicializar Then BorrarEstudiantes()
        If Tipo = eType.eInicializar Then BorrarGrupos()
        ' Asked on every run, while the wait dialog is open. Yes removes the matching CANTICOS
        ' weeks and PROGRAMAS parts; No keeps the weeks and only resets their DETALLE attribute.
        If MessageBox.Show("¿Desea que también se borren los datos de los programas semanales existentes (partes)?" & Chr(10) & Chr(10) & "Es recomendable no borrar estos datos." & Chr(10) & "NOTA: los datos del programa son las fuentes y títulos de las partes de cada semana.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            BorrarProgramas(False)
            BorrarPartes()
        Else
            BorrarProgramas(True)
        End If
        CloseWait()
    End Sub

#End Region

    Private Sub BorrarGrupos()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("GRUPOS")
        ' Each group is removed through BorrarGrupo, keyed by its ID attribute; no date filter
        ' applies here.
        For Each xf As Xml.XmlElement In xe.SelectNodes("*")
            BorrarGrupo(xf.GetAttribute("ID"))
        Next
    End Sub
    Private Sub BorrarEstudiantes()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES")
        For Each xf As Xml.XmlElement In xe.SelectNodes("*")
            ' Each student is removed through BorrarEstudiante by its ID attribute, whatever the
            ' month filter.
            BorrarEstudiante(xf.GetAttribute("ID"))
        Next
    End Sub

    Private Sub BorrarProgramas(Optional ByVal bSoloDetalles As Boolean = False)
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("CANTICOS")
        ' sPath is relative to the section, so every match is a direct child of xe and RemoveChild
        ' applies to it.
        For Each xf As Xml.XmlElement In xe.SelectNodes(sPath)
            If Not bSoloDetalles Then
                xe.RemoveChild(xf)
            Else
                ' Keeps the week element but sets its DETALLE attribute to Nothing.
                xf.SetAttribute("DETALLE", Nothing)
            End If
        Next
    End Sub

    Private Sub BorrarPartes()
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        ' Removes the matching parts; only reached when the user answers Yes to the program
        ' question.
        For Each xf As Xml.XmlElement In xe.SelectNodes(sPath)
            xe.RemoveChild(xf)
        Next
    End Sub

    Private Sub BorrarAsignaciones()
        Dim xe As Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        ' Runs first in Borrar, before history and suggestions, with the same sPath filter.
        For Each xf As Xml.XmlElement In xe.SelectNodes(sPath)
            xe.RemoveChild(xf)
        Next
    End Sub

    Private Sub BorrarHistoricos()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
        ' HISTASIG lives in XML_DATA, not XML_SCHOOL, so this deletion is written by the DATA.xml
        ' half of Guardar.
        For Each xf As Xml.XmlElement In xe.SelectNodes(sPath)
            xe.RemoveChild(xf)
        Next
    End Sub

    Private Sub BorrarSugerencias()
        Dim xe As Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("SUGERENCIAS")
        ' Also in XML_DATA; in eBorrarMes only suggestions whose FECHA holds the chosen month and
        ' year text are removed.
        For Each xf As Xml.XmlElement In xe.SelectNodes(sPath)
            xe.RemoveChild(xf)
        Next
    End Sub

End Class
