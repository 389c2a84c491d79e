Imports System.Globalization
Imports dormevan.Library
Imports dormevan.Library.modFunction

''' <summary>The Library's own rules, on data the program loads as it does at start.</summary>
Public Class LibraryTests

    Private Const Student As String = "ESTUDIANTES|<ESTUDIANTE ID='1' NOMBRE='Ana' APELLIDOS='Mora' SEXO='2' ID_CAT='2' ID_GRUPO='' TELEFONO='' FECHA_ING='05/01/2025' DETALLE='' ORACION='FALSE' />"

    Private Shared Sub Load(ByVal extraData As String, ByVal extraSchool As String)
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ResetData(extraData, extraSchool)
        LoadConfig()
        LoadTotalData()
    End Sub

    <Fact>
    Public Sub LastSpeechIsTheLatestWhateverTheFileOrder()
        ' The later assignment (part P, room 2) stands first in the file; SortedXML puts it last.
        Load(Student & "||DISCURSOS|<DISCURSO ID='50' SIGLAS='P' NOMBRE='Presentación' SEXO_EST='3' />",
             "PROGRAMAS|<PROGRAMA ID='2' ID_DIS='50' FECHA='16/01/2025' TITULO='b' FUENTE='' ID_ESTADO='' SEXO_EST='3' CANTIDAD='1' />" &
             "<PROGRAMA ID='1' ID_DIS='1' FECHA='09/01/2025' TITULO='a' FUENTE='' ID_ESTADO='' SEXO_EST='3' CANTIDAD='1' />||" &
             "ASIGNACIONES|<ASIGNACION ID='2' ID_PRO='2' FECHA='16/01/2025' ID_EST='1' SALA='2' ID_AYU='' />" &
             "<ASIGNACION ID='1' ID_PRO='1' FECHA='09/01/2025' ID_EST='1' SALA='1' ID_AYU='' />")
        Dim sType As String = Nothing, sDate As String = Nothing
        Assert.Equal("P.2", LoadLastSpeech("1", sType, sDate))
        Assert.Equal("50", sType)
        Assert.Equal("16/01/2025", sDate)
        ' a student with no records has no last speech
        Assert.Null(LoadLastSpeech("9"))
    End Sub

    <Fact>
    Public Sub ListOrderFollowsTheColumnType()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("Fecha") : lv.Columns.Add("Nombre")
        lv.Handle.ToInt32() ' Mono sorts only a list that has its window, as on a shown screen
        For Each row In {"12/01/2025|b", "05/02/2025|A", "01/12/2024|c"}
            lv.Items.Add(row.Split("|"c)(0)).SubItems.Add(row.Split("|"c)(1))
        Next
        ' frmPrintPCalificar's date column (dNumChars) and the other date names sort as dates
        For Each kind In {ListViewColumnSort.TipoCompare.dNumChars, ListViewColumnSort.TipoCompare.FechaAlt}
            LViewOrder(lv, 0, kind, SortOrder.Ascending)
            lv.Sort()
            Assert.Equal("01/12/2024,12/01/2025,05/02/2025", String.Join(",", lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)))
        Next
        ' Texto sorts as text, without regard to case; a second click on the column reverses it
        LViewOrder(lv, 1, ListViewColumnSort.TipoCompare.Texto)
        Assert.Equal("A,b,c", String.Join(",", lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text)))
        LViewOrder(lv, 1, ListViewColumnSort.TipoCompare.Texto)
        Assert.Equal("c,b,A", String.Join(",", lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text)))
        Assert.StartsWith("> ", lv.Columns(1).Text)
    End Sub

    <Fact>
    Public Sub TextWrittenToAFileIsReadBackWithItsAccents()
        ' WriteFile writes UTF-8 without a byte order mark, as frmHtml's copy of a page is written
        Dim file = DataPath("acentos.html")
        Assert.True(WriteFile(file, "Año, canción y pequeño"))
        Assert.Equal("Año, canción y pequeño", ReadFile(file))
    End Sub

End Class
