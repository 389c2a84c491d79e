' Computes assignment statistics for a span of months ending at a chosen month and year, and shows
' them as label/value rows in a list view that can be exported with a title. The search button
' checks the range, builds an XPath date filter into a shared field, and then fills the list.
' Every query and count reads that field, so the filter must be built before any of them run.
' Teaching assignments are counted by matching programs against discourses in the data document
' whose CONCLUSION is FALSE.
Imports System.Xml

Public Class frmEstadisticas
    '**PRIVATE

    Private sDRange As String
    ''' <summary>
    ''' Reused for each row added to the list; each row has a label and one value subitem.
    ''' </summary>
    Private lvItem As ListViewItem

    '**FORMS

    Private Sub frmEstadisticas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'se inicializan los num updown
        Me.nudAnnoActual.Value = Now.Year
        Me.nudMesActual.Value = Now.Month
        Call LoadIcons()
        Call modFunction.TouchAjust(Me)
        Call modFunction.AddSoundEvent(Me)

    End Sub

    '**PROCEDURES

    Private Sub LoadIcons()
        Me.btEstadistica.Image = modFunction.LoadImg(modFunction.eImage.iBuscar)
        Me.btCerrar.Image = modFunction.LoadImg(modFunction.eImage.iClose)
        Me.btPrintList.Image = modFunction.LoadImg(modFunction.eImage.iPreview)
    End Sub

    'buscar

    Private Sub btEstadistica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEstadistica.Click

        ' The range is checked before the wait dialog opens or the list is cleared, so a rejected
        ' range leaves the previous results in place.
        If Not ValidaRango() Then Return

        InitWait()
        Wait("cargando estadísticas")

        Me.lvDatos.BeginUpdate()
        Me.lvDatos.Items.Clear()

        ' This must come before CargaAsignaciones, because that method and every counting helper
        ' put sDRange into their XPath queries.
        sDRange = DateRange()
        CargaAsignaciones()
        Call AlternateRowColors(Me.lvDatos, False)

        Me.lvDatos.EndUpdate()

        CloseWait()
    End Sub

    'cerrar

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click

        Me.Dispose()

    End Sub

    'asignaciones

    Private Sub CargaAsignaciones()
        ' nCanAsigP is reused for several different counts, so each row reads it right after it is
        ' set.
        Dim nCanAsig As Integer
        Dim nCanAsigP As Integer
        Dim nPorAsigP As Decimal
        Dim nCanDisc As Integer
        Dim nCanAsigE As Integer
        Dim xNodeAsig As XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")

        ' Counts teaching assignments first, because the student figures below are derived by
        ' subtracting it.
        nCanDisc = CantidadDisNoEst()

        nCanAsig = xNodeAsig.SelectNodes("*[" & sDRange & "]").Count
        lvItem = Me.lvDatos.Items.Add("Asignaciones Entregadas")
        lvItem.SubItems.Add(nCanAsig.ToString)

        ' An assignment counts as presented when its state equals the module's final state or is
        ' '0'.
        nCanAsigP = xNodeAsig.SelectNodes("*[" & sDRange & " and (@ID_ESTADO='" & modFunction.nFinalState.ToString.Trim & "' or @ID_ESTADO='0')]").Count
        lvItem = Me.lvDatos.Items.Add("Asignaciones Presentadas")
        lvItem.SubItems.Add(nCanAsigP.ToString)

        ' Guards the division below (not the count, which later lines use). With no assignments,
        ' nCanAsigP is also 0, so the percentage shows 0%.
        ' Integer division here yields a fractional result, which is then rounded to two places.
        ' For example, 7 presented of 9 given shows 77.78%.
        nPorAsigP = nCanAsigP * 100 / Math.Max(nCanAsig, 1)
        nPorAsigP = Decimal.Round(nPorAsigP, 2)
        lvItem = Me.lvDatos.Items.Add("Porcentaje de Cumplimiento")
        lvItem.SubItems.Add(nPorAsigP.ToString & "%")

        lvItem = Me.lvDatos.Items.Add("Asignaciones de Enseñanza")
        lvItem.SubItems.Add(nCanDisc.ToString)

        lvItem = Me.lvDatos.Items.Add("Asignaciones Estudiantiles")
        ' Student assignments are all assignments in the range minus teaching ones. For example,
        ' 20 given with 5 teaching gives 15.
        nCanAsigE = nCanAsig - nCanDisc
        lvItem.SubItems.Add(nCanAsigE.ToString)

        nCanAsigP = xNodeAsig.SelectNodes("*[" & sDRange & " and @ID_ASP='']").Count
        lvItem = Me.lvDatos.Items.Add("Asignaciones Estudiantiles de Sustitución")
        ' This counts assignments with an empty ID_ASP and then subtracts the teaching count.
        ' Those students appear as substitutions.
        lvItem.SubItems.Add((nCanAsigP - nCanDisc).ToString)

        lvItem = Me.lvDatos.Items.Add("Asignaciones Estudiantiles Presentadas")
        lvItem.SubItems.Add((nCanAsigE - (nCanAsigP - nCanDisc)).ToString)

        nCanAsigP = xNodeAsig.SelectNodes("*[" & sDRange & " and @EJERCICIOS='TRUE']").Count
        lvItem = Me.lvDatos.Items.Add("Aspectos de Oratoria con Ejercicios Realizados")
        lvItem.SubItems.Add(nCanAsigP.ToString)

        nCanAsigP = xNodeAsig.SelectNodes("*[" & sDRange & " and @CONCLUSION='TRUE']").Count
        lvItem = Me.lvDatos.Items.Add("Aspectos de Oratoria concluidos")
        lvItem.SubItems.Add(nCanAsigP.ToString)

        ' This only sets the divisor for the conclusion percentage. The student row above has
        ' already shown the real count. For example, 3 concluded of 12 gives 25%.
        If nCanAsigE = 0 Then nCanAsigE = 1
        nPorAsigP = nCanAsigP * 100 / nCanAsigE
        nPorAsigP = Decimal.Round(nPorAsigP, 2)
        lvItem = Me.lvDatos.Items.Add("Porcentaje de Conclusión del AO")
        lvItem.SubItems.Add(nPorAsigP.ToString & "%")

    End Sub

    Private Function DateRange() As String
        Dim dDate As Date = "1/" & Me.nudMesActual.Value.ToString & "/" & Me.nudAnnoActual.Value.ToString
        Dim nMesA As Integer = CInt(Me.nudMesActual.Value)
        Dim nAnnoA As Integer = CInt(Me.nudAnnoActual.Value)
        Dim nI As Integer
        Dim sSQL As String
        For nI = 1 To CInt(Me.nudMeses.Value)
            If nI > 1 Then sSQL &= " or "
            sSQL &= "contains(@FECHA,'" & NumberSTR(nMesA, 2) & "/" & nAnnoA.ToString & "')"
            LessMonth(dDate, nI, nAnnoA, nMesA)
        Next
        Return "(" & sSQL & ")"
    End Function

    ''' <summary>
    ''' Finds programs in the range whose ID_DIS matches a non-concluding discourse. For each one,
    ''' it counts the assignments with the same FECHA and an ID_PRO equal to that program's ID.
    ''' </summary>
    Private Function CantidadDisNoEst() As Integer
        Dim xNodeCla As XmlElement
        Dim xCla As XmlElement
        Dim xNodeAsig As XmlElement
        Dim xAsig As XmlElement
        Dim nCanA As Integer

        xNodeCla = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")

        xNodeAsig = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        For Each xCla In xNodeCla.SelectNodes("*[" & sDRange & " and " & DiscursosNoEstudiantiles() & "]")
            For Each xAsig In xNodeAsig.SelectNodes("*[@FECHA='" & xCla.GetAttribute("FECHA") & "' and @ID_PRO='" & xCla.GetAttribute("ID") & "']")
                nCanA += 1
            Next
        Next

        Return nCanA
    End Function

    ''' <summary>
    ''' Builds an or-joined ID_DIS match. In VB, a Nothing string compares equal to an empty string,
    ''' so no separator is added before the first term.
    ''' </summary>
    Private Function DiscursosNoEstudiantiles() As String
        Dim sSQL As String
        For Each xDis As XmlElement In XML_DATA.DocumentElement.SelectNodes("DISCURSOS/*[@CONCLUSION='FALSE']")
            If sSQL <> Nothing Then sSQL &= " or "
            sSQL &= "@ID_DIS ='" & xDis.GetAttribute("ID") & "'"
        Next
        Return "(" & sSQL & ")"
    End Function

    ''' <summary>
    ''' Builds the complement of the filter above. It joins ID_DIS inequality tests with "and".
    ''' </summary>
    Private Function DiscursosEstudiantiles() As String
        Dim sSQL As String
        For Each xDis As XmlElement In XML_DATA.DocumentElement.SelectNodes("DISCURSOS/*[@CONCLUSION='FALSE']")
            If sSQL <> Nothing Then sSQL &= " and "
            sSQL &= "@ID_DIS!='" & xDis.GetAttribute("ID") & "'"
        Next
        Return "(" & sSQL & ")"
    End Function

    ''' <summary>
    ''' Counts assignments in the range that are not teaching discourses and have an empty ID_ASP.
    ''' </summary>
    Private Function DiscEstSustituidas() As Integer
        Dim nCanA As Integer
        Dim xAsig As XmlElement
        Dim xNodeAsig As XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
        For Each xAsig In xNodeAsig.SelectNodes("*[" & sDRange & " and " & DiscursosEstudiantiles() & " and @ID_ASP='']")
            nCanA += 1
        Next

        Return nCanA
    End Function

    ''' <summary>
    ''' Counts programs in the range whose discourse is not a non-concluding one.
    ''' </summary>
    Private Function DiscEnsSustituidas() As Integer
        Dim nCanA As Integer
        Dim xCla As XmlElement
        Dim xNodeCla As XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
        For Each xCla In xNodeCla.SelectNodes("*[" & sDRange & " and " & DiscursosEstudiantiles() & "]")
            nCanA += 1
        Next

        Return nCanA
    End Function

    '**BUTTON

    Private Sub btPrintList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPrintList.Click
        ' The title from Titulo describes the months that were selected and is sent with the list.
        modFunction.HTML_Listview(lvDatos, Titulo())
    End Sub

    '**FUNCTION

    Private Function Titulo() As String
        Dim nI As Integer
        ' The result is returned through the function name. A single month gives the month and
        ' year. A span lists the month names separated by commas, and the trailing comma is
        ' removed.
        Titulo = "Estadísticas"
        If Me.nudMeses.Value = 1 Then
            Titulo &= " " & modFunction.MonthName(CInt(Me.nudMesActual.Value), True) & " " & Me.nudAnnoActual.Value.ToString.Trim
        Else
            Titulo &= " "
            ' ValidaRango keeps the start month at 1 or higher, so the loop stays inside one year.
            ' For example, month 5 with 3 months lists months 3 to 5.
            For nI = CInt(Me.nudMesActual.Value - (Me.nudMeses.Value - 1)) To CInt(Me.nudMesActual.Value)
                Titulo &= modFunction.MonthName(modFunction.ABS(nI), False) & ","
            Next
            Titulo = Titulo.Remove(Titulo.Length - 1, 1)
            Titulo &= " " & Me.nudAnnoActual.Value.ToString.Trim
        End If
    End Function

    Public Function ValidaRango() As Boolean
        'Valido que quede dentro del rango del año seleccionado

        If (Me.nudMesActual.Value - (Me.nudMeses.Value - 1)) <= 0 Then
            MsgBox("El rango se sale del año seleccionado." & vbLf & "Por favor, elija un rango válido", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

End Class
