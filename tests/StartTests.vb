Imports dormevan.NavigationBar

Public Class StartTests

    <Fact>
    Public Sub MainWindowStartsWithItsDataMenusAndNavigator()
        ResetData()
        Assert.Null(LoadXml("DATA.xml").SelectSingleNode("//DISCURSOS/DISCURSO[@ID='50']"))
        Dim main = StartMain()
        Try
            ' the first start migrates the part catalogue from newData.xml
            Assert.NotNull(LoadXml("DATA.xml").SelectSingleNode("//DISCURSOS/DISCURSO[@ID='50']"))
            Assert.NotNull(LoadXml("DATA.xml").SelectSingleNode("//DISCURSOS/DISCURSO[@ID='7']"))
            Assert.Equal({"Generación", "Calificación", "Reportes", "Utilitarios", "Cerrar"},
                         Member(Of NaviBar)(main, "navigator").Bands.Cast(Of NaviBand)().Select(Function(b) b.Text).ToArray())
            Assert.Equal(7, main.Menu.MenuItems.Count)
            Assert.Equal("Datos", main.Menu.MenuItems(1).Text.Replace("&", ""))
            Assert.DoesNotContain(Seen, Function(s) s.Contains("rror"))
        Finally
            CloseMain(main)
        End Try
    End Sub

End Class
