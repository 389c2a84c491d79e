Imports System.IO
Imports dormevan.Library
Imports dormevan.Library.modFunction
Imports dormevan.School

''' <summary>Sistema and Ayuda jobs of the main window: configuration, backup, records, closing, version, start.</summary>
Public Class SystemTests

    Private Const Month As String = "ESTUDIANTES|<ESTUDIANTE ID=""1"" NOMBRE=""Ana"" APELLIDOS=""Ruiz"" SEXO=""2"" ID_CAT="""" ID_GRUPO=""1"" TELEFONO="""" FECHA_ING=""01/01/2026"" DETALLE="""" ORACION=""FALSE"" />" &
        "<ESTUDIANTE ID=""2"" NOMBRE=""Luis"" APELLIDOS=""Mora"" SEXO=""1"" ID_CAT="""" ID_GRUPO=""1"" TELEFONO="""" FECHA_ING=""01/01/2026"" DETALLE="""" ORACION=""FALSE"" />" &
        "||GRUPOS|<GRUPO ID=""1"" NOMBRE=""Centro"" SUPER="""" />" &
        "||HISTASIG|<HIST ID_EST=""1"" FECHA=""03/12/2026"" ID_DIS=""1"" ID_ASP="""" AYUDANTE=""FALSE"" SALA=""1"" ID_ESTADO="""" COMENTARIO="""" />" &
        "||SUGERENCIAS|<SUGERENCIA ID_EST=""2"" FECHA=""07/01/2027"" DETALLE="""" ID_ASP="""" FEC_APLICADA="""" />"

    ''' <summary>SCHOOL.xml: a week and a part on each date given, and an assignment (ID given) on each.</summary>
    Private Shared Function Weeks(ByVal ParamArray dates As String()) As String
        Return "CANTICOS|" & String.Join("", dates.Select(Function(d) "<CANTICO FECHA=""" & d.Split("#"c)(0) & """ NUMERO=""1"" DETALLE=""x"" REPASO=""FALSE"" VISITA=""FALSE"" ASAMBLEA=""FALSE"" />")) &
            "||PROGRAMAS|" & String.Join("", dates.Select(Function(d) "<PROGRAMA ID=""1"" ID_DIS=""1"" FECHA=""" & d.Split("#"c)(0) & """ TITULO="""" FUENTE="""" SEXO_EST=""3"" CANTIDAD=""1"" ID_ESTADO="""" />")) &
            "||ASIGNACIONES|" & String.Join("", dates.Select(Function(d) "<ASIGNACION ID=""" & d.Split("#"c)(1) & """ ID_PRO=""1"" FECHA=""" & d.Split("#"c)(0) & """ ID_EST=""1"" />"))
    End Function

    ''' <summary>Runs act on the modal form of type T once its own loop runs, so its message boxes can be answered.</summary>
    Private Shared Function Later(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f) TypeOf f Is T AndAlso f.BeginInvoke(Sub() act(CType(f, T))) IsNot Nothing
    End Function

    ''' <summary>Answers Mono's file dialog with a file beside the program: its only editable combo box is the file name.</summary>
    Private Shared Function FileAs(ByVal name As String, ByVal button As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim box = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then Return False
                   box.Text = DataPath(name)
                   Return Press(button)(f)
               End Function
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Member(Of Button)(f, name).PerformClick()
        Pump(100)
    End Sub

    Private Shared Function Count(ByVal file As String, ByVal xpath As String) As Integer
        Return LoadXml(file).SelectNodes(xpath).Count
    End Function

    Private Shared Sub SetConfig(ByVal attr As String, ByVal value As String)
        Dim doc = LoadXml("CONFIG.xml")
        CType(doc.SelectSingleNode("//GENERAL"), XmlElement).SetAttribute(attr, value)
        doc.Save(DataPath("CONFIG.xml"))
    End Sub

    <Fact>
    Public Sub ConfigurationIsSavedAndReadBack()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuConfiguracion")
            Dim f = Child(Of frmConfig)(main)
            Member(Of CheckBox)(f, "ckCongregacion").Checked = True
            Member(Of TextBox)(f, "txtCongregacion").Text = "Central"
            Member(Of ComboBox)(f, "cboIdioma").SelectedIndex = 1
            Answers.Enqueue(Press("OK")) : Click(f, "btGuardar")
            ' a second save of the same open screen, and one after the slip layouts were saved
            Member(Of CheckBox)(f, "ckPreguntaSalir").Checked = True
            Answers.Enqueue(Press("OK")) : Click(f, "btGuardar")
            Answers.Enqueue(Later(Of frmSheets)(Sub(s)
                                                     Member(Of Object)(s, "sfFecha").FieldUp = 55
                                                     Click(s, "btGuardar")
                                                 End Sub))
            Answers.Enqueue(Press("OK")) : Click(f, "btSheets")
            Member(Of CheckBox)(f, "ckNumberDate").Checked = True
            Answers.Enqueue(Press("OK")) : Click(f, "btGuardar")
            Dim g = CType(LoadXml("CONFIG.xml").SelectSingleNode("//GENERAL"), XmlElement)
            Assert.Equal({"TRUE", "Central", "2", "TRUE", "TRUE"}, {"CONGREGATIONINTILE", "CONGREGATION", "OFFICETYPE", "ASKCLOSE", "NUMBERDATE"}.Select(Function(a) g.GetAttribute(a)))
            Assert.Equal(1, Count("CONFIG.xml", "//SHEET[@ID='1']/FIELD[@NAME='FECHA' and @TOP='55']"))
            CloseMain(main)
            bCongregationInTitle = False : bAskClose = False
            main = StartMain()
            Assert.True(bCongregationInTitle AndAlso bAskClose AndAlso bNumberDate)
            Assert.Equal(eTipoOffice.etoIngles, Tipo_Office)
            ClickMenu(main, "mnuConfiguracion")
            Assert.Equal("2- Inglés", Member(Of ComboBox)(Child(Of frmConfig)(main), "cboIdioma").Text)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub ConfigurationAsksAboutTheMeetingDayOnlyOnceItChanged()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuConfiguracion")
            Dim f = Child(Of frmConfig)(main)
            Dim asked = Function() Seen.Where(Function(s) s.Contains("Ha cambiado el día")).Count()
            ' a change, Cancelar, another change, Guardar: the day never changed
            Member(Of TextBox)(f, "txtCongregacion").Text = "Central"
            Answers.Enqueue(Press("Yes")) : Click(f, "btCancelar")
            ' the values Cancelar reloaded are no change of their own
            Click(f, "btCancelar")
            Assert.Contains(Seen, Function(s) s.Contains("No hay cambios a ser cancelados"))
            Member(Of TextBox)(f, "txtCongregacion").Text = "Norte"
            Click(f, "btGuardar")
            Assert.Equal(0, asked())
            ' the day moved to Friday: the next save asks once, the one after does not
            Answers.Enqueue(Function(d)
                                If d.GetType().Name <> "frmListado" Then Return False
                                Member(Of ListView)(d, "lvValor").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "5").Selected = True
                                Return Press("Aceptar")(d)
                            End Function)
            Dim lnk = Member(Of LinkLabel)(f, "lnkDia")
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
            Pump()
            Answers.Enqueue(Press("No")) : Click(f, "btGuardar")
            Click(f, "btGuardar")
            Assert.Equal(1, asked())
            Assert.Equal(1, Count("CONFIG.xml", "//GENERAL[@SCHOOLDAY='5' and @CONGREGATION='Norte']"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub BackupIsWrittenAndRestoredAndAWrongFileIsRefused()
        ResetData()
        Dim main = StartMain()
        Try
            Answers.Enqueue(Press("Cancel")) : ClickMenu(main, "mnuRespaldar")
            Assert.Empty(Directory.GetFiles(Application.StartupPath, "*.bak"))
            Answers.Enqueue(FileAs("mine.bak", "Save")) : Answers.Enqueue(Press("OK")) : ClickMenu(main, "mnuRespaldar")
            Dim bak = LoadXml("mine.bak")
            Assert.Equal({"CONFIGURACION", "TSDATA", "TSSCHOOL"}, bak.DocumentElement.ChildNodes.Cast(Of XmlNode)().Select(Function(n) n.Name))
            ' the backup, with a changed setting and a student, is brought back
            CType(bak.SelectSingleNode("//GENERAL"), XmlElement).SetAttribute("SALAS", "3")
            bak.SelectSingleNode("//ESTUDIANTES").InnerXml = "<ESTUDIANTE ID=""1"" NOMBRE=""Ana"" />"
            bak.Save(DataPath("mine.bak"))
            Answers.Enqueue(Press("Yes")) : Answers.Enqueue(FileAs("mine.bak", "Open")) : Answers.Enqueue(Press("Yes")) : Answers.Enqueue(Press("OK"))
            Member(Of dormevan.NavigationBar.NaviBar)(main, "navigator").ActiveBand = Member(Of dormevan.NavigationBar.NaviBand)(main, "nav04_Utils")
            Click(main, "btBackUp2")
            Assert.Equal(1, Count("DATA.xml", "//ESTUDIANTE[@NOMBRE='Ana']"))
            Assert.Equal(1, Count("CONFIG.xml", "//GENERAL[@SALAS='3']"))
            Assert.Equal(3, nSalasMaximas)
            Assert.Equal("Respaldos (*.bak)|*.bak", Member(Of OpenFileDialog)(main, "openfile").Filter)
            ' a backup without the school section is refused, and nothing of it stays in use
            bak.DocumentElement.RemoveChild(bak.SelectSingleNode("//TSSCHOOL"))
            bak.SelectSingleNode("//ESTUDIANTES").RemoveAll()
            bak.Save(DataPath("wrong.bak"))
            Answers.Enqueue(Press("Yes")) : Answers.Enqueue(FileAs("wrong.bak", "Open")) : Answers.Enqueue(Press("Yes")) : Answers.Enqueue(Press("OK"))
            ClickMenu(main, "mnuRecuperar")
            Assert.Contains(Seen, Function(s) s.Contains("no cumple con la estructura"))
            Assert.Equal(1, XML_DATA.SelectNodes("//ESTUDIANTE").Count)
            Assert.Equal(1, Count("DATA.xml", "//ESTUDIANTE"))
        Finally
            CloseMain(main)
            For Each f In Directory.GetFiles(Application.StartupPath, "*.bak")
                File.Delete(f)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub MonthRecordsAreDeletedAndTheSystemIsInitialized()
        ResetData(Month, Weeks("03/12/2026#1", "07/01/2027#1"))
        Dim main = StartMain()
        Try
            ' Borrar Registros for December 2026, the parts too
            Answers.Enqueue(Later(Of frmBorrarMes)(Sub(b)
                                                       Member(Of NumericUpDown)(b, "nudMesActual").Value = 12
                                                       Member(Of NumericUpDown)(b, "nudAnnoActual").Value = 2026
                                                       Click(b, "btRun") : Click(b, "btGuardar") : Click(b, "btCerrar")
                                                   End Sub))
            For Each a In {"Yes", "Yes", "Yes", "OK"} : Answers.Enqueue(Press(a)) : Next
            ClickMenu(main, "mnuBorrarMes")
            Assert.Equal({0, 1, 1, 0, 1, 2, 1}, {"//CANTICOS/*[@FECHA='03/12/2026']", "//CANTICOS/*", "//PROGRAMAS/*", "//ASIGNACIONES/*[@FECHA='03/12/2026']", "//ASIGNACIONES/*"}.Select(Function(x) Count("SCHOOL.xml", x)).Concat(
                         {"//ESTUDIANTES/*", "//GRUPOS/*"}.Select(Function(x) Count("DATA.xml", x))))
            Assert.Equal(0, Count("DATA.xml", "//HISTASIG/*"))
            Assert.Equal(1, Count("DATA.xml", "//SUGERENCIAS/*"))
            ' Inicializar: everything but the programme, whose weeks lose only their detail
            Answers.Enqueue(Later(Of frmBorrarMes)(Sub(b)
                                                       Click(b, "btRun") : Click(b, "btGuardar") : Click(b, "btCerrar")
                                                   End Sub))
            For Each a In {"Yes", "No", "Yes", "OK"} : Answers.Enqueue(Press(a)) : Next
            ClickMenu(main, "mnuInicializar")
            Assert.Equal({0, 0, 0, 0, 1}, {"//ESTUDIANTES/*", "//GRUPOS/*", "//SUGERENCIAS/*"}.Select(Function(x) Count("DATA.xml", x)).Concat(
                         {"//ASIGNACIONES/*", "//CANTICOS/*[@DETALLE='']"}.Select(Function(x) Count("SCHOOL.xml", x))))
            Assert.Equal(1, Count("SCHOOL.xml", "//PROGRAMAS/*"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub OldPartsBeforeTheFirstSystemAssignmentAreCleaned()
        ResetData(, Weeks("05/11/2026#", "03/12/2026#1", "07/01/2027#2"))
        Dim main = StartMain()
        Try
            Answers.Enqueue(Press("No")) : ClickMenu(main, "mnuCleanOldData")
            Assert.Equal(3, Count("SCHOOL.xml", "//PROGRAMAS/*"))
            Answers.Enqueue(Press("Yes")) : ClickMenu(main, "mnuCleanOldData")
            Assert.Equal({"03/12/2026", "07/01/2027"}, LoadXml("SCHOOL.xml").SelectNodes("//PROGRAMAS/*/@FECHA").Cast(Of XmlNode)().Select(Function(n) n.Value))
            Assert.Equal(3, Count("SCHOOL.xml", "//ASIGNACIONES/*"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingAsksWhenSetAndLeavesTheSilentBackup()
        ResetData()
        SetConfig("ASKCLOSE", "TRUE")
        Dim main = StartMain()
        Try
            Dim nav = Member(Of dormevan.NavigationBar.NaviBar)(main, "navigator")
            Answers.Enqueue(Press("No"))
            nav.ActiveBand = Member(Of dormevan.NavigationBar.NaviBand)(main, "nav05_Cerrar")
            Pump()
            Assert.False(main.IsDisposed)
            Assert.Same(Member(Of Object)(main, "nav01_Generar"), nav.ActiveBand)
            Assert.False(File.Exists(DataPath("TSAtmp.dormevan")))
            Answers.Enqueue(Press("Sí")) : ClickMenu(main, "mnuSalir")
            Assert.True(main.IsDisposed)
            Assert.Equal(3, LoadXml("TSAtmp.dormevan").SelectNodes("/TSABACKUP/*").Count)
            ' without ASKCLOSE, closing the window asks nothing
            ResetData()
            main = StartMain()
            main.Close()
            Pump()
            Assert.True(main.IsDisposed)
            Assert.True(File.Exists(DataPath("TSAtmp.dormevan")))
            Assert.DoesNotContain(Seen, Function(s) s.StartsWith("Cerrar"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub VersionIsShownAndAForcedUpdateResetsTheVersion()
        ResetData()
        Dim main = StartMain()
        Dim config = Path.Combine(Application.StartupPath, "Config.xml")
        Try
            ClickMenu(main, "mnuAcerca")
            Dim texts = Application.OpenForms.Cast(Of Form)().SelectMany(Function(f) f.Controls.Find("lblMessage", True).Concat(f.Controls.Find("lblText", True))).Select(Function(c) c.Text).ToList()
            Assert.Contains(texts, Function(t) t.Contains("Ministerio") AndAlso t.EndsWith(vbLf & "1.0.0"))
            Assert.Contains(texts, Function(t) t.Contains("contacto@asistente.example"))
            CloseWait()
            Answers.Enqueue(Press("Yes")) : ClickMenu(main, "mnuActualizar")
            Dim v = LoadXml("CONFIG.xml")
            Assert.Equal({"20100101", "201001"}, {v.SelectSingleNode("//VERSION/APP/@FECHA").Value, v.SelectSingleNode("//VERSION/ANUAL/@VERSION").Value})
            Assert.Equal(1, v.SelectNodes("//GENERAL").Count)
            Assert.DoesNotContain(Seen, Function(s) s.Contains("rror"))
            Assert.DoesNotContain(config, Directory.GetFiles(Application.StartupPath))
        Finally
            CloseMain(main)
            If Directory.GetFiles(Application.StartupPath).Contains(config) Then File.Delete(config)
        End Try
    End Sub

    <Fact>
    Public Sub StartMigratesOnceAndOffersTheAnnualFile()
        ResetData()
        CloseMain(StartMain())
        ' a part added after the migration survives the next start
        Dim doc = LoadXml("DATA.xml")
        doc.SelectSingleNode("//DISCURSOS").AppendChild(doc.CreateElement("DISCURSO")).Attributes.Append(doc.CreateAttribute("ID")).Value = "99"
        doc.Save(DataPath("DATA.xml"))
        File.WriteAllText(DataPath("Ver_Anual.xml"), "<x/>")
        ' the prompts come while the window loads, after StartMain has emptied the answers
        Dim t As New Timer With {.Interval = 1}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Answers.Enqueue(Press("No")) : Answers.Enqueue(Press("Yes"))
                           End Sub
        t.Start()
        Dim main = StartMain()
        Try
            Assert.Equal(1, Count("DATA.xml", "//DISCURSOS/*[@ID='99']"))
            Assert.Contains(Seen, Function(s) s.Contains("nueva versión de los datos"))
            Assert.False(File.Exists(DataPath("Ver_Anual.xml")))
        Finally
            t.Dispose()
            CloseMain(main)
        End Try
    End Sub

End Class
