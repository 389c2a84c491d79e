Imports System.IO
Imports dormevan.LM
Imports dormevan.NavigationBar

Public Class ProgrammeTests

    Private Shared Function Student(ByVal id As Integer, ByVal name As String, ByVal sex As Integer) As String
        Return String.Format("<ESTUDIANTE ID=""{0}"" NOMBRE=""{1}"" APELLIDOS=""Paz"" SEXO=""{2}"" ID_CAT=""{2}"" ID_GRUPO=""1"" TELEFONO="""" FECHA_ING=""05/01/2025"" DETALLE="""" ORACION=""FALSE"" />", id, name, sex)
    End Function

    Private Shared Function Song(ByVal fecha As String) As String
        Return "<CANTICO FECHA=""" & fecha & """ NUMERO=""5"" DETALLE="""" REPASO=""FALSE"" VISITA=""FALSE"" ASAMBLEA=""FALSE"" />"
    End Function

    Private Shared Function Part(ByVal id As Integer, ByVal dis As Integer, ByVal fecha As String, ByVal title As String) As String
        Return String.Format("<PROGRAMA ID=""{0}"" ID_DIS=""{1}"" FECHA=""{2}"" TITULO=""{3}"" FUENTE="""" ID_ESTADO="""" SEXO_EST=""3"" CANTIDAD=""1"" />", id, dis, fecha, title)
    End Function

    ''' <summary>A programme file: two Tuesdays of January 2027 (moved to Thursday, SCHOOLDAY 4, on import).</summary>
    Private Shared ReadOnly Imp As String = "<P><CANTICOS>" & Song("05/01/2027") & Song("12/01/2027") & "</CANTICOS><PROGRAMAS>" &
        Part(1, 1, "05/01/2027", "Génesis 1") & Part(2, 2, "05/01/2027", "Visita") & Part(1, 1, "12/01/2027", "Génesis 2") & "</PROGRAMAS></P>"

    ''' <summary>Three students, a coloured and an uncoloured state, and on 07/01/2027 parts 1 (Luis) and 2 (Ana, helper Eva).</summary>
    Private Shared Sub Seed()
        Dim asg = Function(id As Integer, est_ As Integer, ayu As String, state As Integer) String.Format("<ASIGNACION ID=""{0}"" ID_PRO=""{0}"" FECHA=""07/01/2027"" ID_EST=""{1}"" SALA=""1"" ID_ASP="""" ID_MAR="""" ID_AYU=""{2}"" ID_ESTADO=""{3}"" ASIGNACION=""TRUE"" EJERCICIOS=""FALSE"" CONCLUSION=""FALSE"" TIEMPO="""" MENSAJE="""" COMENTARIO="""" ENTREGADA=""FALSE"" TEXTO_AD="""" RESET=""FALSE"" COMENTARIOS=""0"" />", id, est_, ayu, state)
        ResetData("ESTUDIANTES|" & Student(1, "Luis", 1) & Student(2, "Ana", 2) & Student(3, "Eva", 2) &
                  "||ESTADOS|<ESTADO ID=""2"" NOMBRE=""Asignado"" ASIGNAR=""TRUE"" COLOR=""-65536"" /><ESTADO ID=""3"" NOMBRE=""Cumplido"" ASIGNAR=""FALSE"" COLOR="""" />",
                  "CANTICOS|" & Song("07/01/2027") & "||PROGRAMAS|" & Part(1, 1, "07/01/2027", "Tema 1") & Part(2, 2, "07/01/2027", "Tema 2") &
                  "||ASIGNACIONES|" & asg(1, 1, "", 2) & asg(2, 2, "3", 3))
    End Sub

    ''' <summary>Answers an open-file dialog with a file beside the program.</summary>
    Private Shared Function OpenFile(ByVal name As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim box = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then Return False
                   box.Text = DataPath(name)
                   Return Press("Open")(f)
               End Function
    End Function

    ''' <summary>Answers a list dialog (frmListado) by choosing the row with the given ID.</summary>
    Private Shared Function Pick(ByVal id As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If f.GetType().Name <> "frmListado" Then Return False
                   Member(Of ListView)(f, "lvValor").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = id).Selected = True
                   Return Press("Aceptar")(f)
               End Function
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Member(Of Button)(f, name).PerformClick()
        Pump()
    End Sub

    Private Shared Function Parts(ByVal fecha As String) As String()
        Return LoadXml("SCHOOL.xml").SelectNodes("//PROGRAMAS/*[@FECHA='" & fecha & "']").Cast(Of XmlElement)().Select(Function(p) p.GetAttribute("ID_DIS") & ":" & p.GetAttribute("TITULO")).ToArray()
    End Function

    <Fact>
    Public Sub ProgrammeImportMonthEditAndAddOnEmptySchool()
        ResetData()
        File.WriteAllText(DataPath("enero.imp"), Imp)
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuPrograma")
            Dim f = Child(Of dormevan.School.frmEscProgImport)(main)
            ' a cancelled file choice does nothing; then the file, imported twice, is added once
            Answers.Enqueue(Press("Cancel"))
            Click(f, "btImportar")
            For n = 1 To 2
                Answers.Enqueue(OpenFile("enero.imp")) : Answers.Enqueue(Press("Yes"))
                Click(f, "btImportar")
            Next
            Assert.DoesNotContain(Seen, Function(s) s.Contains("Object reference") OrElse s.Contains("OpenFileDialog1"))
            ' a month of programme: one part per part type but the helper, on each Thursday
            Member(Of NumericUpDown)(f, "nudAnnoActual").Value = 2027
            Member(Of NumericUpDown)(f, "nudMesActual").Value = 3
            Answers.Enqueue(Press("Yes"))
            Click(f, "btAgregarMes")
            Assert.Equal("25/03/2027", Member(Of DateTimePicker)(f, "dtFecha").Value.ToShortDateString)
            ' edit part 1 and add a talk (part type 4) on that date
            Dim lv = Member(Of ListView)(f, "lvLista")
            lv.Items(0).Selected = True
            Click(f, "btModificar")
            Member(Of TextBox)(f, "txtTitulo").Text = "Génesis 3"
            Click(f, "btSiModificar")
            Click(f, "btAgregar")
            Answers.Enqueue(Pick("4"))
            Dim lnk = Member(Of LinkLabel)(f, "lnkDiscurso")
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
            Member(Of TextBox)(f, "txtTitulo").Text = "Extra"
            Click(f, "btSiModificar")
            ' a new week: its song, detail and tick
            Member(Of DateTimePicker)(f, "dtFecha").Value = New Date(2027, 2, 4)
            Click(f, "btAddProgram")
            Member(Of TextBox)(f, "txtCantico").Text = "34"
            Member(Of TextBox)(f, "txtDetalle").Text = "Semana de prueba"
            Member(Of CheckBox)(f, "ckVisita").Checked = True
            Answers.Enqueue(Press("OK"))
            Click(f, "btGuardar")
            Assert.Equal({"1:Génesis 1", "2:Visita"}, Parts("07/01/2027"))
            Assert.Equal({"1:Génesis 2"}, Parts("14/01/2027"))
            Assert.Equal(2, LoadXml("SCHOOL.xml").SelectNodes("//CANTICOS/*[contains(@FECHA,'01/2027')]").Count)
            Assert.Equal({"1:", "2:", "3:", "4:", "50:"}, Parts("04/03/2027"))
            Assert.Equal({"1:Génesis 3", "2:", "3:", "4:", "50:", "4:Extra"}, Parts("25/03/2027"))
            Assert.Equal(4, LoadXml("SCHOOL.xml").SelectNodes("//CANTICOS/*[contains(@FECHA,'03/2027')]").Count)
            Dim week = CType(LoadXml("SCHOOL.xml").SelectSingleNode("//CANTICOS/*[@FECHA='04/02/2027']"), XmlElement)
            Assert.Equal({"34", "Semana de prueba", "TRUE"}, {week.GetAttribute("NUMERO"), week.GetAttribute("DETALLE"), week.GetAttribute("VISITA")})
            ' an edit left unsaved: closing asks (SAVEONCLOSE is on), and Yes saves it
            Member(Of DateTimePicker)(f, "dtFecha").Value = New Date(2027, 3, 25)
            lv.Items(0).Selected = True
            Click(f, "btModificar")
            Member(Of TextBox)(f, "txtTitulo").Text = "Génesis 4"
            Click(f, "btSiModificar")
            Answers.Enqueue(Press("Yes"))
            Click(f, "btCerrar")
            Assert.Equal("1:Génesis 4", Parts("25/03/2027")(0))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAProgrammePartRemovesItsAssignmentsOnly()
        Seed()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuPrograma")
            Dim f = Child(Of dormevan.School.frmEscProgImport)(main)
            Member(Of DateTimePicker)(f, "dtFecha").Value = New Date(2027, 1, 7)
            Pump()
            ' Luis gives both parts: deleting part 2 keeps his part 1
            CType(dormevan.Library.modFunction.XML_SCHOOL.SelectSingleNode("//ASIGNACION[@ID='2']"), XmlElement).SetAttribute("ID_EST", "1")
            Member(Of ListView)(f, "lvLista").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "2").Selected = True
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar")
            Answers.Enqueue(Press("OK"))
            Click(f, "btGuardar")
            Assert.Equal({"1:Tema 1"}, Parts("07/01/2027"))
            Assert.Equal({"1"}, LoadXml("SCHOOL.xml").SelectNodes("//ASIGNACIONES/*").Cast(Of XmlElement)().Select(Function(a) a.GetAttribute("ID_PRO")).ToArray())
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub ImportAtStartFromVerAnualAndFromUtilitarios()
        ResetData()
        File.WriteAllText(DataPath("Ver_Anual.xml"), Imp)
        File.WriteAllText(DataPath("otro.imp"), Imp.Replace("/01/2027", "/02/2027"))
        ' the start offers the file: import, save, done
        For Each b In {"Yes", "Yes", "Yes", "OK"}
            Answers.Enqueue(Press(b))
        Next
        Dim main = StartMain()
        Try
            Pump(1000)
            Assert.False(main.IsDisposed)
            Assert.False(File.Exists(DataPath("Ver_Anual.xml")))
            Assert.Equal({"1:Génesis 1", "2:Visita"}, Parts("07/01/2027"))
            ' Utilitarios › Importar, declined at the save question: nothing is written and the data reload
            Member(Of NaviBar)(main, "navigator").SetActiveBand(Member(Of NaviBand)(main, "nav04_Utils")) : Pump()
            Member(Of Button)(main, "btImportar").PerformClick() : Pump()
            Dim f = Child(Of dormevan.School.frmEscImport)(main)
            Answers.Enqueue(OpenFile("otro.imp"))
            Click(f, "btSelect")
            For Each b In {"Yes", "No", "Yes"}
                Answers.Enqueue(Press(b))
            Next
            Click(f, "btImportar")
            Assert.True(f.IsDisposed)
            Assert.Empty(Parts("04/02/2027"))
            Assert.Null(dormevan.Library.modFunction.XML_SCHOOL.SelectSingleNode("//PROGRAMAS/*[@FECHA='04/02/2027']"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub TablaShowsEachStudentsPartsColouredByState()
        Seed()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuListTabla")
            Dim f = Child(Of dormevan.School.frmTabla)(main)
            Member(Of ComboBox)(f, "cboCategorias").SelectedIndex = 0
            Member(Of NumericUpDown)(f, "nudAnnoActual").Value = 2027
            Member(Of NumericUpDown)(f, "nudMesActual").Value = 1
            Click(f, "btRefresh")
            Dim lv = Member(Of ListView)(f, "lvTabla")
            Assert.Equal("07/01/2027", lv.Columns(2).Text)
            Dim cell = Function(name As String) lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "Paz " & name).SubItems(2)
            Assert.Equal({"L.1", "D.1", "a.1"}, {cell("Luis").Text, cell("Ana").Text, cell("Eva").Text})
            Assert.Equal(Color.Red.ToArgb, cell("Luis").ForeColor.ToArgb)
            ' a state with no colour is drawn black, in the grid and in the legend
            Assert.Equal(Color.Black.ToArgb, cell("Ana").ForeColor.ToArgb)
            Member(Of CheckBox)(f, "ckConfig").Checked = True
            Click(f, "btColors")
            Dim legend = Member(Of ListView)(f, "lvLista").Items
            Assert.Equal(Color.Black.ToArgb, legend(1).SubItems(1).BackColor.ToArgb)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub TablaOrderedByDateKeepsNameOrderAmongEqualRows()
        ' 30 students, every third one with a part on the last Thursday of January 2027
        Dim ids = Enumerable.Range(1, 30)
        ResetData("ESTUDIANTES|" & String.Concat(ids.Select(Function(i) Student(i, "N" & ((i * 7) Mod 31).ToString("00"), 1))),
                  "PROGRAMAS|" & Part(1, 1, "28/01/2027", "") & "||ASIGNACIONES|" &
                  String.Concat(ids.Where(Function(i) i Mod 3 = 0).Select(Function(i) String.Format("<ASIGNACION ID=""{0}"" ID_PRO=""1"" FECHA=""28/01/2027"" ID_EST=""{0}"" SALA=""1"" ID_AYU="""" ID_ESTADO=""2"" TIEMPO="""" COMENTARIO="""" />", i))))
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuListTabla")
            Dim f = Child(Of dormevan.School.frmTabla)(main)
            Member(Of NumericUpDown)(f, "nudAnnoActual").Value = 2027
            Member(Of NumericUpDown)(f, "nudMesActual").Value = 1
            Click(f, "btRefresh")
            ' ordered by the last date (empty first), then by name
            Dim rows = Member(Of ListView)(f, "lvTabla").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(5).Text & i.SubItems(1).Text).ToArray()
            Assert.Equal(30, rows.Length)
            Assert.Equal(rows.OrderBy(Function(r) r.Length).ThenBy(Function(r) r).ToArray(), rows)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub EntregaMarksSlipsDeliveredForAMonth()
        Seed()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuEntrega")
            Dim f = Child(Of dormevan.Library.frmEntregaAsig)(main)
            Member(Of NumericUpDown)(f, "nudAnnoActual").Value = 2027
            Member(Of NumericUpDown)(f, "nudMesActual").Value = 1
            Click(f, "btAgregarMes")
            Dim lv = Member(Of ListView)(f, "lvDiscursos")
            Assert.Equal(2, lv.Items.Count)
            Assert.Equal("(2 No Entregadas)", Member(Of Label)(f, "lblCantidad").Text)
            lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(13).Text = "2").Checked = True
            Assert.Equal("(1 No Entregadas)", Member(Of Label)(f, "lblCantidad").Text)
            Answers.Enqueue(Press("OK"))
            Click(f, "btGuardar")
            Assert.Equal({"FALSE", "TRUE"}, LoadXml("SCHOOL.xml").SelectNodes("//ASIGNACIONES/*").Cast(Of XmlElement)().Select(Function(a) a.GetAttribute("ENTREGADA")).ToArray())
            ' a tick after the save reaches the program's data: the month loaded again shows it
            lv.Items.Cast(Of ListViewItem)().First(Function(i) Not i.Checked).Checked = True
            Answers.Enqueue(Press("Yes")) : Click(f, "btAgregarMes")
            Assert.Equal(2, lv.Items.Cast(Of ListViewItem)().Count(Function(i) i.Checked))
            ' with both ticked, "Sin entregar" keeps none
            lv.Items(0).Checked = True : lv.Items(1).Checked = True
            Click(f, "btSoloSinEntregar")
            Assert.Equal(0, lv.Items.Count)
            Assert.DoesNotContain(Seen, Function(s) s.Contains("Conversion"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub WizardFromSistemaAyudanteLeadsToTheAssignmentButton()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuWizard")
            Dim f = Child(Of frmWizard)(main)
            Member(Of Button)(f, "DormevanButtonTrip1").PerformClick() : Pump()
            Dim nav = Member(Of NaviBar)(main, "navigator")
            Assert.Same(Member(Of NaviBand)(main, "nav01_Generar"), nav.ActiveBand)
            Dim bt = Member(Of Control)(main, "btAsignaciones")
            Assert.True(bt.RectangleToScreen(bt.ClientRectangle).Contains(Cursor.Position))
        Finally
            CloseMain(main)
        End Try
    End Sub

End Class
