Imports System.Reflection
Imports dormevan.LM
Imports dormevan.Library

''' <summary>Assigning, grading and following students (Asignaciones, Calificar, Seguimiento).</summary>
Public Class AssignmentTests

    Private Const Day As String = "09/01/2025"
    Private Shared ReadOnly Picked As New List(Of String)

    ''' <summary>Four students, a men-only part 1 and a part 2 with helper on one day; allow lists who may give which part (student*10+part).</summary>
    Private Shared Sub Seed(ByVal allow As Integer(), Optional ByVal assignments As String = "")
        Dim est = Function(id As Integer, name As String, sex As Integer) String.Format("<E ID=""{0}"" NOMBRE=""{1}"" APELLIDOS=""Paz"" SEXO=""{2}"" ID_CAT=""{2}"" ID_GRUPO="""" TELEFONO="""" FECHA_ING=""05/01/2024"" DETALLE="""" ORACION=""FALSE"" />", id, name, sex)
        Dim dis = Function(id As Integer, sex As Integer, helper As String) String.Format("<D ID=""{0}"" SIGLAS=""P{0}"" NOMBRE=""Parte{0}"" TIEMPO=""4"" MENSAJE="""" DETALLE="""" MESES=""1"" AYUDANTE=""{2}"" ASIGNACION=""TRUE"" EJERCICIOS=""TRUE"" CONCLUSION=""TRUE"" CANTIDAD=""1"" SEXO_EST=""{1}"" LECTURA=""TRUE"" DEMOSTRACION=""TRUE"" DISCURSO=""TRUE"" />", id, sex, helper)
        Dim pro = Function(id As Integer, sex As Integer) String.Format("<P ID=""{0}"" ID_DIS=""{0}"" FECHA=""{2}"" TITULO=""Tema {0}"" FUENTE="""" ID_ESTADO="""" SEXO_EST=""{1}"" CANTIDAD=""1"" />", id, sex, Day)
        Dim asp = Function(id As Integer, name As String) String.Format("<A ID=""{0}"" NOMBRE=""{1}"" CATEGORIA="""" LECTURA=""TRUE"" DEMOSTRACION=""TRUE"" DISCURSO=""TRUE"" IMPLICA="""" ACTIVO=""TRUE"" />", id, name)
        ResetData("ESTUDIANTES|" & est(1, "Juan", 1) & est(2, "Ana", 2) & est(3, "Luis", 1) & est(4, "Eva", 2) &
                  "||DISCURSOS|" & dis(1, 1, "FALSE") & dis(2, 3, "TRUE") & dis(50, 3, "FALSE") &
                  "||DISXESTS|" & String.Join("", allow.Select(Function(i) String.Format("<X ID_EST=""{0}"" ID_DIS=""{1}"" SALA=""0"" />", i \ 10, i Mod 10))) &
                  "||CATEGORIAS|<C ID=""1"" NOMBRE=""Hombres"" DETALLE="""" MESES=""1"" /><C ID=""2"" NOMBRE=""Mujeres"" DETALLE="""" MESES=""1"" />||ASPECTOS|" & asp(1, "Fluidez") & asp(2, "Pausas") & "||MARCOS|<M ID=""1"" NOMBRE=""Visita"" DETALLE="""" OTRO=""FALSE"" />" &
                  "||ESTADOS|<S ID=""2"" NOMBRE=""Asignado"" ASIGNAR=""TRUE"" COLOR=""-1"" /><S ID=""3"" NOMBRE=""Cumplido"" ASIGNAR=""FALSE"" COLOR=""-1"" />" &
                  "||HISTASIG|<H ID_EST=""1"" FECHA=""05/06/2024"" ID_DIS=""1"" ID_ASP="""" AYUDANTE=""FALSE"" SALA=""1"" ID_ESTADO=""3"" COMENTARIO=""Leyó bien"" />",
                  "CANTICOS|<C FECHA=""" & Day & """ NUMERO=""12"" DETALLE="""" REPASO=""FALSE"" VISITA=""FALSE"" ASAMBLEA=""FALSE"" />" &
                  "||PROGRAMAS|" & pro(1, 1) & pro(2, 3) & If(assignments = "", "", "||ASIGNACIONES|" & assignments))
    End Sub

    ''' <summary>An assignment of a part to a student on the day, in state 2 unless given.</summary>
    Private Shared Function Asig(ByVal part As Integer, ByVal student As Integer, ByVal aspect As String, Optional ByVal concluded As String = "FALSE", Optional ByVal day As String = Day) As String
        Return String.Format("<A ID=""1"" ID_PRO=""{0}"" FECHA=""{4}"" ID_EST=""{1}"" SALA=""1"" ID_ASP=""{2}"" ID_MAR="""" ID_AYU="""" ID_ESTADO=""{5}"" ASIGNACION=""TRUE"" EJERCICIOS=""{3}"" CONCLUSION=""{3}"" TIEMPO="""" MENSAJE="""" COMENTARIO="""" ENTREGADA=""FALSE"" TEXTO_AD="""" RESET=""FALSE"" COMENTARIOS=""0"" />", part, student, aspect, concluded, day, If(concluded = "TRUE", 3, 2))
    End Function

    ''' <summary>The assignment screen the main window opens (menu or navigator button), on the seeded day.</summary>
    Private Shared Function OpenAssign(ByVal main As Form, ByVal open As Action) As frmEscAsignar
        open()
        Pump()
        Dim f = Child(Of frmEscAsignar)(main)
        Member(Of DateTimePicker)(f, "dtFecha").Value = CDate(Day)
        Pump()
        Return f
    End Function

    Private Shared Sub SelectRow(ByVal f As Form, ByVal list As String, ByVal index As Integer)
        Dim lv = Member(Of ListView)(f, list)
        lv.SelectedItems.Clear()
        lv.Items(index).Selected = True
        Pump(100)
    End Sub

    ''' <summary>Opens the first assignment of part 1 for editing.</summary>
    Private Shared Sub EditFirst(ByVal f As Form)
        SelectRow(f, "lvLista", 0)
        SelectRow(f, "lvAsignaciones", 0)
        Click(f, "btModificar")
    End Sub

    ''' <summary>Clicks a link label as the user does.</summary>
    Private Shared Sub Link(ByVal f As Form, ByVal name As String)
        Dim l = Member(Of LinkLabel)(f, name)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
        Pump(100)
    End Sub

    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Member(Of Button)(f, name).PerformClick()
        Pump(100)
    End Sub

    ''' <summary>Answers a pick list (frmListado, frmListaAO): notes the rows offered in Picked, takes the one naming the text.</summary>
    Private Shared Function Pick(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(d As Form)
                   Dim lv = d.Controls.Find("lvValor", True).OfType(Of ListView)().FirstOrDefault()
                   If lv Is Nothing OrElse Not d.Visible Then Return False
                   Picked.Clear()
                   Picked.AddRange(lv.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))
                   For Each i As ListViewItem In lv.Items
                       i.Selected = Picked(i.Index).Contains(text)
                   Next
                   Return Press("Aceptar")(d)
               End Function
    End Function

    Private Shared Function Values(ByVal file As String, ByVal xpath As String) As String()
        Return LoadXml(file).SelectNodes(xpath).Cast(Of XmlNode)().Select(Function(n) n.Value).ToArray()
    End Function

    Private Shared Function Saved(ByVal file As String, ByVal xpath As String) As XmlElement
        Return CType(LoadXml(file).DocumentElement.SelectSingleNode(xpath), XmlElement)
    End Function

    <Fact>
    Public Sub AssignsByHandAndAutomaticallyAndSaves()
        Seed({11, 21, 12, 22, 42, 17, 27, 37, 47})
        Dim main = StartMain()
        Try
            Dim f = OpenAssign(main, Sub() ClickMenu(main, "mnuAsgActual"))
            ' part 2 by hand: student, helper, counsel point, setting, message
            SelectRow(f, "lvLista", 1)
            Click(f, "btAsignar")
            Answers.Enqueue(Pick("Ana")) : Link(f, "lnkEstudiante")
            Assert.Equal(3, Picked.Count) ' those allowed part 2: Juan, Ana, Eva
            Answers.Enqueue(Pick("Eva")) : Link(f, "lnkAyudante")
            Click(f, "btAyu") ' the list of next helpers, cancelled: Eva stays
            Answers.Enqueue(Pick("Pausas")) : Link(f, "lnkAspecto")
            Answers.Enqueue(Pick("Visita")) : Link(f, "lnkMarco")
            Member(Of Control)(f, "txtMensaje").Text = "Traer Biblia"
            Click(f, "btSiModificar")
            ' part 1 by the automatic selection, then save
            Click(f, "btAutomatic")
            Click(f, "btGuardar")
            Dim a2 = Saved("SCHOOL.xml", "ASIGNACIONES/*[@ID_PRO='2']")
            Assert.Equal({"2", "4", "2", "1", "Traer Biblia", Day, "2"}, {"ID_EST", "ID_AYU", "ID_ASP", "ID_MAR", "MENSAJE", "FECHA", "ID_ESTADO"}.Select(Function(n) a2.GetAttribute(n)).ToArray())
            Assert.Equal("1", Saved("SCHOOL.xml", "ASIGNACIONES/*[@ID_PRO='1']").GetAttribute("ID_EST"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub AutomaticSelectionSkipsStudentsNotAllowedThePartOrOfTheOtherSex()
        ' part 1 is for men: Ana may give it but is a woman, Luis is a man but may not give it
        Seed({21, 32, 17, 27, 37})
        Dim main = StartMain()
        Try
            Dim f = OpenAssign(main, Sub() Member(Of Button)(main, "btAsignaciones").PerformClick())
            Click(f, "btAutomatic")
            ' only part 2 is counted, and no empty assignment is left open for part 1
            Assert.Contains(Seen, Function(s) s.Contains("Se han creado 1 asignaciones"))
            Assert.False(Member(Of Control)(f, "paValues").Visible)
            Click(f, "btGuardar")
            Assert.Null(Saved("SCHOOL.xml", "ASIGNACIONES/*[@ID_PRO='1']"))
            Assert.Equal("3", Saved("SCHOOL.xml", "ASIGNACIONES/*[@ID_PRO='2']").GetAttribute("ID_EST"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub GradesAPartAndSaves()
        Seed({11, 17}, Asig(1, 1, "1"))
        Dim main = StartMain()
        Try
            ' the Calificación band of the navigator, then its button
            Member(Of dormevan.NavigationBar.NaviBar)(main, "navigator").ActiveBand = Member(Of dormevan.NavigationBar.NaviBand)(main, "nav02_Calif")
            Pump()
            Dim f = OpenAssign(main, Sub() Member(Of Button)(main, "btCalificar").PerformClick())
            Assert.Equal("Calificar Asignaciones", f.Text)
            EditFirst(f)
            Assert.True(Member(Of Control)(f, "paCalificar").Visible)
            Answers.Enqueue(Pick("Pausas")) : Link(f, "lnkAspecto")
            Member(Of melteLix.dormevanTouchCheckBox)(f, "ckEjercicios").Checked = True
            Member(Of melteLix.dormevanTouchCheckBox)(f, "ckConclusion").Checked = True
            Member(Of melteLix.dormevanRichTextBoxEdit)(f, "txtComentario").FlatText = "Buen ejemplo"
            Click(f, "btCalificar")
            Click(f, "btSiModificar")
            Click(f, "btGuardar")
            Dim a = Saved("SCHOOL.xml", "ASIGNACIONES/*[@ID_PRO='1']")
            Assert.Equal({"2", "3", "TRUE", "TRUE", "TRUE", "Buen ejemplo"}, {"ID_ASP", "ID_ESTADO", "EJERCICIOS", "CONCLUSION", "ENTREGADA", "COMENTARIO"}.Select(Function(n) a.GetAttribute(n)).ToArray())
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub ConcludedCounselPointIsNotProposedAgain()
        ' Juan concluded "Fluidez" a week before; today's part has no counsel point yet
        Seed({11, 17}, Asig(1, 1, "1", "TRUE", "02/01/2025") & Asig(1, 1, ""))
        Dim main = StartMain()
        Try
            Dim f = OpenAssign(main, Sub() ClickMenu(main, "mnuAsgActual"))
            EditFirst(f)
            Click(f, "btNextAO")
            Assert.Equal("2", Member(Of Control)(f, "txtAspecto").Tag)
            Assert.False(ValidaAspectoEstudiante("1", "1", False))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub CounselPointConcludedOutsideTheProgrammeIsNotProposedAgain()
        Seed({11, 17}, Asig(1, 1, ""))
        Dim main = StartMain()
        Try
            ' Datos › AO fuera de Programa: Juan concluded "Fluidez"
            ClickMenu(main, "mnuAOFuera")
            Dim fa = Child(Of frmMantAOEst2)(main)
            Answers.Enqueue(Pick("Juan")) : Link(fa, "lnkEstudiante")
            SelectRow(fa, "lvLista", 0)
            Click(fa, "btModificar")
            Member(Of CheckBox)(fa, "ckAsig").Checked = True
            Member(Of CheckBox)(fa, "ckConc").Checked = True
            Click(fa, "btSiModificar")
            Click(fa, "btGuardar")
            Dim f = OpenAssign(main, Sub() ClickMenu(main, "mnuAsgActual"))
            EditFirst(f)
            Click(f, "btNextAO")
            Assert.Equal("2", Member(Of Control)(f, "txtAspecto").Tag)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAnAssignmentKeepsTheStudentsOtherPartOfTheDay()
        Seed({11, 12, 17}, Asig(1, 1, "") & Asig(2, 1, ""))
        Dim main = StartMain()
        Try
            Dim f = OpenAssign(main, Sub() ClickMenu(main, "mnuAsgActual"))
            SelectRow(f, "lvLista", 1)
            SelectRow(f, "lvAsignaciones", 0)
            Answers.Enqueue(Press("Yes")) : Click(f, "btBorrar")
            Click(f, "btGuardar")
            Assert.Equal({"1"}, Values("SCHOOL.xml", "//ASIGNACIONES/*/@ID_PRO"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    ''' <summary>Adds a suggestion (counsel point 2) on the follow-up screen and saves it, unless told not to.</summary>
    Private Shared Sub Suggest(ByVal fs As frmSeguimiento, ByVal text As String, ByVal applied As Boolean, Optional ByVal save As Boolean = True)
        Dim tabs = Member(Of TabControl)(fs, "TabControl1")
        tabs.SelectedTab = tabs.TabPages.Cast(Of TabPage)().First(Function(t) t.Text = "Sugerencias")
        Pump(100)
        Click(fs, "btAgregar")
        Member(Of Control)(fs, "txtDetalle").Text = text
        Answers.Enqueue(Pick("Pausas")) : Link(fs, "lnkAspecto")
        Member(Of CheckBox)(fs, "ckApli").Checked = applied
        Click(fs, "btSiModificar")
        If save Then Click(fs, "btGuardar")
    End Sub

    <Fact>
    Public Sub FollowsAStudentAndSavesASuggestion()
        Seed({11, 17}, Asig(1, 1, "1", "TRUE"))
        Dim main = StartMain()
        Try
            Answers.Enqueue(Pick("Juan"))
            ClickMenu(main, "mnuSeguimiento")
            Dim fs = Child(Of frmSeguimiento)(main)
            ' the part of today and the one in the history; counsel point 1 concluded
            Assert.Equal("2", Member(Of Control)(fs, "txtPartes").Text)
            Assert.Equal("1", Member(Of Control)(fs, "txtAOsCumplidos").Text)
            Dim hist = Member(Of ListView)(fs, "lvDiscursos").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "05/06/2024")
            Assert.Equal("Leyó bien", hist.SubItems(14).Text) ' the Comentario column
            Suggest(fs, "Mirar al auditorio", True)
            Dim sug = Saved("DATA.xml", "SUGERENCIAS/*[@ID_EST='1']")
            Assert.Equal({"Mirar al auditorio", "2", Date.Today.ToShortDateString}, {"DETALLE", "ID_ASP", "FEC_APLICADA"}.Select(Function(n) sug.GetAttribute(n)).ToArray())
            ' a second suggestion on the same day: the row chosen is the one edited, and the one deleted
            Suggest(fs, "Segunda", False)
            Dim choose = Sub(detail As String)
                             Dim lv = Member(Of ListView)(fs, "lvSugerencias")
                             lv.SelectedItems.Clear()
                             lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = detail).Selected = True
                         End Sub
            choose("Segunda") : Click(fs, "btModificar")
            Member(Of Control)(fs, "txtDetalle").Text = "Segunda bis"
            Click(fs, "btSiModificar")
            choose("Mirar al auditorio")
            Answers.Enqueue(Press("Yes")) : Click(fs, "btBorrar")
            Click(fs, "btGuardar")
            Assert.Equal({"Segunda bis"}, Values("DATA.xml", "//SUGERENCIAS/*[@ID_EST='1']/@DETALLE"))
            ' a suggestion added and then cancelled is gone, and a later save does not write it
            Suggest(fs, "Cancelada", False, False)
            Answers.Enqueue(Press("Yes")) : Click(fs, "btCancelar")
            Assert.Equal(1, Member(Of ListView)(fs, "lvSugerencias").Items.Count)
            Click(fs, "btGuardar")
            Assert.Equal({"Segunda bis"}, Values("DATA.xml", "//SUGERENCIAS/*[@ID_EST='1']/@DETALLE"))
            ' closed with an unsaved suggestion whose save fails: the failure is told
            Suggest(fs, "Sin guardar", False, False)
            IO.File.Delete(DataPath("DATA.xml"))
            Answers.Enqueue(Press("Yes"))
            fs.Dispose()
            Pump()
            Assert.Contains(Seen, Function(s) s.Contains("DATA.xml"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub FollowUpFromTheAssignmentDatesASuggestionOnItsDay()
        Seed({11, 17}, Asig(1, 1, "1"))
        Dim main = StartMain()
        Try
            Dim f = OpenAssign(main, Sub() ClickMenu(main, "mnuAsgActual"))
            EditFirst(f)
            Click(f, "btSeguimiento")
            Dim fs = Application.OpenForms.OfType(Of frmSeguimiento)().Single()
            Assert.Equal("1", Member(Of Control)(fs, "txtId").Text)
            Suggest(fs, "Pausas antes de leer", False)
            Dim sug = Saved("DATA.xml", "SUGERENCIAS/*[@ID_EST='1']")
            Assert.Equal({Day, ""}, {sug.GetAttribute("FECHA"), sug.GetAttribute("FEC_APLICADA")})
            fs.Dispose()
        Finally
            CloseMain(main)
        End Try
    End Sub

End Class
