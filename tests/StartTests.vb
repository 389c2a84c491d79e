Imports dormevan.NavigationBar

Public Class StartTests

    <Fact>
    Public Sub MainWindowStartsWithItsDataMenusAndNavigator()
        ResetData("ESTUDIANTES|<ESTUDIANTE ID='1' NOMBRE='Luis' APELLIDOS='Vega' SEXO='1' ID_CAT='' ID_GRUPO='' FECHA_ING='05/01/2025' />" &
                  "<ESTUDIANTE ID='2' NOMBRE='Ana' APELLIDOS='Mora' SEXO='2' ID_CAT='' ID_GRUPO='' FECHA_ING='05/01/2025' />")
        Assert.Null(LoadXml("DATA.xml").SelectSingleNode("//DISCURSOS/DISCURSO[@ID='50']"))
        Dim main = StartMain()
        Try
            ' the first start migrates the part catalogue from newData.xml
            Assert.NotNull(LoadXml("DATA.xml").SelectSingleNode("//DISCURSOS/DISCURSO[@ID='50']"))
            Dim data = LoadXml("DATA.xml")
            Assert.NotNull(data.SelectSingleNode("//DISCURSOS/DISCURSO[@ID='7']"))
            ' each student gets the category that fits their sex (LoadCategoryBySex) and its parts
            Assert.Equal("1", data.SelectSingleNode("//ESTUDIANTE[@ID='1']/@ID_CAT").Value)
            Assert.Equal("2", data.SelectSingleNode("//ESTUDIANTE[@ID='2']/@ID_CAT").Value)
            Assert.NotNull(data.SelectSingleNode("//DISXESTS/*[@ID_EST='1' and @ID_DIS='4']"))
            Assert.Null(data.SelectSingleNode("//DISXESTS/*[@ID_EST='2' and @ID_DIS='4']"))
            Assert.NotNull(data.SelectSingleNode("//DISXESTS/*[@ID_EST='2' and @ID_DIS='50']"))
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
