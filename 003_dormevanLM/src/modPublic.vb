Imports dormevan.Library.modFunction
Imports System.Xml

Module modPublic

    ''' <summary>
    ''' Category for the students of one sex after the part catalogue is migrated: of the categories
    ''' other than the disabled one, the one with the most parts that this sex may give (every part
    ''' of it has SEXO_EST equal to the sex or 3, both). Returns "" when none fits.
    ''' </summary>
    Public Function LoadCategoryBySex(ByVal Sexo As String) As String
        Dim sCategoria As String = ""
        Dim nMasPartes As Integer = -1
        For Each xCategoria As XmlElement In XML_DATA.DocumentElement.SelectNodes("CATEGORIAS/*[@ID!='" & nDisableCategory.ToString & "']")
            Dim nPartes As Integer = 0
            For Each xParte As XmlElement In LoadCategorySpeeches(xCategoria.GetAttribute("ID"))
                Dim sSexoParte As String = LoadDisSex(xParte.GetAttribute("ID_DIS"))
                If sSexoParte <> Sexo AndAlso sSexoParte <> "3" Then nPartes = -1 : Exit For
                nPartes += 1
            Next
            If nPartes > nMasPartes Then nMasPartes = nPartes : sCategoria = xCategoria.GetAttribute("ID")
        Next
        Return sCategoria
    End Function

    ''' <summary>
    ''' Deletes the programme parts (SCHOOL.xml PROGRAMAS) dated before the first assignment made
    ''' with the system, i.e. the earliest ASIGNACION with an ID (those without one were recorded
    ''' outside the programme). Assignments are not touched. Does nothing when there is none.
    ''' </summary>
    Public Sub CleanOldData()
        Dim dPrimera As Date = Date.MaxValue
        Try
            For Each xAsignacion As XmlElement In XML_SCHOOL.DocumentElement.SelectNodes("ASIGNACIONES/*[@ID!='']")
                If CDate(xAsignacion.GetAttribute("FECHA")) < dPrimera Then dPrimera = CDate(xAsignacion.GetAttribute("FECHA"))
            Next
            If dPrimera = Date.MaxValue Then Exit Sub

            Dim xProgramas As XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
            For Each xParte As XmlElement In xProgramas.SelectNodes("*")
                If CDate(xParte.GetAttribute("FECHA")) < dPrimera Then xProgramas.RemoveChild(xParte)
            Next
            XML_SCHOOL.Save(Application.StartupPath & "\SCHOOL.xml")
            LoadTotalData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
