Imports System.IO
Imports System.Text.RegularExpressions
Imports dormevan.Library
Imports dormevan.School

''' <summary>Printing, reports and statistics from the main window, on a programme of March 2025.</summary>
Public Class ReportTests
    Implements IDisposable

    Private ReadOnly main As Form
    Private ReadOnly pages As New List(Of String)

    ''' <summary>Seeds four students, a programme (6 March: reading, demonstration, comments (teaching); 13 March: reading, talk) and six assignments
    ''' (part, day, student, room, point, helper, state, exercises, concluded, delivered, text), then starts the main window.</summary>
    Public Sub New()
        Dim xml = Function(f As String, v As String) String.Join("", v.Split(";"c).Select(Function(r) String.Format(f, r.Split(","c))))
        ResetData("ESTUDIANTES|" & xml("<E ID='{0}' NOMBRE='{1}' APELLIDOS='' SEXO='{2}' ID_CAT='1' ID_GRUPO='1' TELEFONO='' FECHA_ING='05/01/2025' DETALLE='' ORACION='FALSE'/>", "1,Luis,1;2,Ana,2;3,Juan,1;4,Eva,2") &
                  "||ASPECTOS|" & xml("<A ID='{0}' NOMBRE='{1}' CATEGORIA='' LECTURA='{2}' DEMOSTRACION='{3}' DISCURSO='{3}' IMPLICA='' ACTIVO='TRUE'/>", "1,Lectura exacta,TRUE,FALSE;2,Pausas,FALSE,TRUE") &
                  "||MARCOS|<M ID='1' NOMBRE='Casa en casa' DETALLE='' OTRO='FALSE'/>||GRUPOS|<G ID='1' NOMBRE='Grupo 1' SUPER=''/>||ESTADOS|" &
                  xml("<S ID='{0}' NOMBRE='{1}' ASIGNAR='{2}' COLOR='-1'/>", "2,Asignado,TRUE;3,Cumplido,FALSE"),
                  "CANTICOS|" & xml("<C FECHA='{0}/03/2025' NUMERO='{0}' DETALLE='' REPASO='FALSE' VISITA='FALSE' ASAMBLEA='FALSE'/>", "06;13") &
                  "||PROGRAMAS|" & xml("<P ID='{0}' ID_DIS='{1}' FECHA='{2}/03/2025' TITULO='{3}' FUENTE='src {3}' ID_ESTADO='' SEXO_EST='3' CANTIDAD='1'/>",
                                       "1,1,06,Lectura uno;2,2,06,Conversación;3,3,06,Comentarios;1,1,13,Lectura dos;2,4,13,Discurso breve") &
                  "||ASIGNACIONES|" & xml("<A ID='1' ID_PRO='{0}' FECHA='{1}/03/2025' ID_EST='{2}' SALA='{3}' ID_ASP='{4}' ID_MAR='' ID_AYU='{5}' ID_ESTADO='{6}' ASIGNACION='TRUE' " &
                                          "EJERCICIOS='{7}' CONCLUSION='{8}' TIEMPO='4:00' MENSAJE='' COMENTARIO='' ENTREGADA='{9}' TEXTO_AD='{10}' RESET='FALSE' COMENTARIOS='0'/>",
                                          "1,06,1,1,1,,3,TRUE,TRUE,TRUE,;1,06,3,2,1,,2,FALSE,FALSE,FALSE,;2,06,2,1,2,4,3,FALSE,TRUE,TRUE,Traer la Biblia;" &
                                          "3,06,3,1,,,3,FALSE,FALSE,TRUE,;1,13,3,1,1,,2,FALSE,FALSE,FALSE,;2,13,1,1,2,,3,TRUE,FALSE,TRUE,"))
        main = StartMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of Form)().Where(Function(o) o IsNot main AndAlso o.MdiParent Is Nothing).ToList()
            f.Close()
        Next
        CloseMain(main)
    End Sub

    ''' <summary>Sets a form's year to 2025, its month and number of months.</summary>
    Private Shared Sub Month(ByVal f As Form, Optional ByVal m As Integer = 3, Optional ByVal months As Integer = 0)
        Ctl(Of NumericUpDown)(f, "nudAnnoActual").Value = 2025
        Ctl(Of NumericUpDown)(f, "nudMesActual").Value = m
        If months > 0 Then Ctl(Of NumericUpDown)(f, "nudMeses").Value = months
    End Sub

    ''' <summary>Makes a programme part of the seed a part numbered above 10: Presentación (50), which the start installs.</summary>
    Private Shared Sub Presentation(ByVal day As String, ByVal id As String)
        CType(XML_SCHOOL.SelectSingleNode("//PROGRAMAS/*[@FECHA='" & day & "/03/2025' and @ID='" & id & "']"), XmlElement).SetAttribute("ID_DIS", "50")
    End Sub

    ''' <summary>Clicks a button of a form, shown or not (the navigator's).</summary>
    Private Shared Sub Click(ByVal f As Control, ByVal name As String)
        Dim b = Member(Of Control)(f, name)
        b.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    ''' <summary>The rows of a list, all cells joined by "|" or one cell.</summary>
    Private Shared Function Rows(ByVal f As Control, ByVal name As String, Optional ByVal cell As Integer = -1) As String()
        Return Ctl(Of ListView)(f, name).Items.Cast(Of ListViewItem)().Select(Function(i) If(cell < 0, String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)), i.SubItems(cell).Text)).ToArray()
    End Function

    ''' <summary>Answers the next window of type T: act runs on it after the harness's turn.</summary>
    Private Shared Function Answer(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(d As Form)
                   If TypeOf d Is T Then d.BeginInvoke(act, d)
                   Return TypeOf d Is T
               End Function
    End Function

    ''' <summary>Answers frmHTML: keeps the text of its page in pages, runs more, closes it.</summary>
    Private Function Report(Optional ByVal more As Action(Of frmHTML) = Nothing) As Func(Of Form, Boolean)
        Return Answer(Of frmHTML)(Sub(d)
                                      pages.Add(Net.WebUtility.HtmlDecode(Regex.Replace(File.ReadAllText(Member(Of String)(d, "sURL")), "(<[^>]*>|&nbsp;|\s)+", " ")))
                                      If more IsNot Nothing Then more(d)
                                      d.Close()
                                  End Sub)
    End Function

    ''' <summary>Answers a save or open file dialog with a file beside the program.</summary>
    Private Shared Function FileAnswer(ByVal name As String, ByVal button As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim box = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box IsNot Nothing Then box.Text = DataPath(name)
                   Return box IsNot Nothing AndAlso Press(button)(f)
               End Function
    End Function

    ''' <summary>The first pages of the PDFs printed since a time (waiting for count of them), oldest first, as grey bitmaps at 96 dpi.</summary>
    Private Shared Function Printed(ByVal since As Date, ByVal count As Integer) As Bitmap()
        Dim dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"), found As String() = {}
        For i = 1 To 100
            If Directory.Exists(dir) Then found = Directory.GetFiles(dir, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= since).OrderBy(AddressOf File.GetLastWriteTime).ToArray()
            If found.Length >= count Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return found.Select(Function(pdf)
                                Process.Start(New ProcessStartInfo("pdftoppm", String.Format("-r 96 -gray -png -singlefile ""{0}"" ""{0}""", pdf)) With {.UseShellExecute = False}).WaitForExit()
                                Return New Bitmap(pdf & ".png")
                            End Function).ToArray()
    End Function

    Private Shared Function Inked(ByVal page As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
        Return Enumerable.Range(x, w).Any(Function(i) Enumerable.Range(y, h).Any(Function(j) page.GetPixel(i, j).R < 100))
    End Function

    <Fact>
    Public Sub SlipPrintsOnTheDefaultPrinterWithItsAdditionalText()
        Dim since = Date.Now.AddSeconds(-1), text As String = Nothing
        ClickMenu(main, "mnuInf")
        Dim f = Child(Of frmPrintAsig)(main)
        Member(Of DateTimePicker)(f, "dtFecha").Value = New Date(2025, 3, 6)
        For Each i As ListViewItem In Ctl(Of ListView)(f, "lvDiscursos").Items
            i.Selected = i.SubItems(3).Text = "Ana "
        Next
        Click(f, "btAgregar")
        ' confirm, take the default printer; then the slip's additional text: print, confirm, default printer, Print (button 0) on the preview's toolbar
        Dim preview = Answer(Of PrintPreviewDialog)(Sub(d)
                                                        Dim bar = d.Controls.OfType(Of ToolBar)().First()
                                                        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                                                        d.Close()
                                                    End Sub)
        For Each a In {Press("OK"), Press("Yes"), Answer(Of frmTextoAdicional)(Sub(d)
                                                                                   text = d.Informacion & ": " & d.Texto
                                                                                   Click(d, "btImprimir")
                                                                               End Sub), Press("OK"), Press("Yes"), preview}
            Answers.Enqueue(a)
        Next
        Click(f, "btImprimir")
        Pump()
        Assert.Empty(Answers)
        Assert.Contains(Seen, Function(s) s.Contains("¿Desea utilizar la impresora por defecto"))
        Assert.Equal("06/03/2025 Ana : Traer la Biblia", text)
        Dim pdf = Printed(since, 2)
        Assert.Equal(2, pdf.Length)
        ' the slip, drawn a little smaller: student and helper (TOP 80, 110, LEFT 120), X for room 1 (TOP 300, LEFT 60), none for room 2 (TOP 320)
        Assert.True(Inked(pdf(0), 120, 78, 150, 16) AndAlso Inked(pdf(0), 120, 106, 150, 16) AndAlso Inked(pdf(0), 55, 285, 20, 18))
        Assert.False(Inked(pdf(0), 55, 305, 20, 20))
        Assert.True(Inked(pdf(1), 5, 5, 350, 80))
    End Sub

    <Fact>
    Public Sub SlipsOfAMonthAreKeptInAListAndShownAsImages()
        ' from the assigning screen: the slips of its date
        ClickMenu(main, "mnuAsgActual")
        Member(Of DateTimePicker)(main.ActiveMdiChild, "dtFecha").Value = New Date(2025, 3, 13)
        Click(main.ActiveMdiChild, "btImprimir")
        Dim f = Application.OpenForms.OfType(Of frmPrintAsig)().Single()
        Assert.Equal({"Juan ", "Luis "}, Rows(f, "lvDiscursos", 3))
        Month(f)
        Click(f, "btAgregarMes")
        Assert.Equal(6, Rows(f, "lvLista").Length)
        ' only the slips not delivered stay: Juan's readings in room 2 on the 6th and in room 1 on the 13th
        Click(f, "btSoloSinEntregar")
        Assert.Equal({"06/03/2025|Lectura|2|Juan ", "13/03/2025|Lectura|1|Juan "}, Rows(f, "lvLista").Select(Function(r) String.Join("|", r.Split("|"c).Take(4))))
        File.Delete(DataPath("semana.dormevan"))
        Answers.Enqueue(FileAnswer("semana", "Save"))
        Click(f, "btGuardarXML")
        Dim saved = CType(LoadXml("semana.dormevan").DocumentElement.LastChild, XmlElement)
        Assert.Equal({"13/03/2025", "1", "0", "L", ""}, {"FECHA", "SALA", "ID_MAR", "SIG_DIS", "ENTREGADA"}.Select(Function(a) saved.GetAttribute(a)))
        Answers.Enqueue(Press("Yes"))
        Click(f, "btAgregarMes")
        Assert.Equal(6, Rows(f, "lvLista").Length)
        Answers.Enqueue(FileAnswer("semana.dormevan", "Open"))
        Click(f, "btLeerXML")
        Assert.Equal(2, Rows(f, "lvLista").Length)
        ' with PRINTHTML (read again as after a change of configuration) each slip is drawn on the S89 image, all shown in one page
        Dim config = LoadXml("CONFIG.xml")
        config.DocumentElement("GENERAL").SetAttribute("PRINTHTML", "TRUE")
        config.Save(DataPath("CONFIG.xml"))
        LoadConfig()
        Click(f, "btImprimir")
        Dim html = File.ReadAllText(Member(Of String)(Application.OpenForms.OfType(Of frmHTML)().Single(), "sURL"))
        Dim images = Regex.Matches(html, "file://([^']+\.png)").Cast(Of Match)().Select(Function(m) New FileInfo(m.Groups(1).Value).Length).ToArray()
        Assert.Equal(2, images.Length)
        Assert.All(images, Sub(i) Assert.True(i > 1000))
    End Sub

    <Fact>
    Public Sub ProgrammeOfAMonthShowsItsWeeksInOrder()
        Presentation("13", "2")
        Click(main, "btInforme")
        Dim f = Child(Of frmPrintProg)(main)
        Month(f)
        Click(f, "btAgregarMes")
        Answers.Enqueue(Report())
        Click(f, "btPreview")
        Assert.True(pages(0).IndexOf("Jueves 6 de Marzo") < pages(0).IndexOf("Jueves 13 de Marzo"), pages(0))
        Assert.Contains("PTS src Comentarios (Juan )", pages(0))
        Assert.Contains("L Lectura uno src Lectura uno Luis 1 Juan 1 D Conversación src Conversación Ana Eva 2", pages(0))
        Assert.Contains("L Lectura dos src Lectura dos Juan 1 P Discurso breve src Discurso breve Luis 2", pages(0))
    End Sub

    <Fact>
    Public Sub ResultsSheetOfAMonthShowsStatesAndGrades()
        ClickMenu(main, "mnuResultado")
        Dim f = Child(Of frmPrintMes)(main)
        Month(f)
        Click(f, "btAgregarMes")
        Answers.Enqueue(Report())
        Click(f, "btImprimir")
        ' date, part, room, state, student, helper, point, frame, assigned, exercises, concluded, time
        Assert.Contains("Resultados Marzo 2025", pages(0))
        Assert.Contains("06/03/2025 L 1 Cumplido Luis 1 X X X 4:00 06/03/2025 L 2 Asignado Juan 1 X 4:00 06/03/2025 D 1 Cumplido Ana Eva 2 X X 4:00", pages(0))
        Assert.Contains("13/03/2025 T 1 Cumplido Luis 2 X X 4:00", pages(0))
    End Sub

    <Fact>
    Public Sub GradingSheetsAreFilteredByRoom()
        Presentation("06", "2")
        Click(main, "btPrintCalif")
        Dim f = Child(Of frmPrintPCalificar)(main)
        Member(Of DateTimePicker)(f, "dtFecha").Value = New Date(2025, 3, 6)
        Dim rooms = Function(i As Integer)
                        Member(Of ComboBox)(f, "cboSala").SelectedIndex = i
                        Return String.Join(",", Rows(f, "lvLista", 2))
                    End Function
        Assert.Equal({"1,2,1,1", "1,1,1", "2", "1,2,1,1"}, {rooms(0), rooms(1), rooms(2), rooms(0)}) ' "Todas", "1", "2"
        Answers.Enqueue(Report())
        Click(f, "btPreview")
        ' one sheet a part, in part order: room 1's (reading, comments, presentation 50) before room 2's reading
        Assert.Contains("SALA # Todas", pages(0))
        Assert.Equal({"Luis", "Comentarios", "Ana", "Juan"}, {"Luis", "Ana", "Comentarios", "Juan"}.OrderBy(Function(w) pages(0).LastIndexOf(w)))
    End Sub

    <Fact>
    Public Sub ListsOpenAsHtmlAndGoToExcelAndWord()
        Dim url As String = Nothing, out As New StringWriter, stdout = Console.Out
        Console.SetOut(out)
        Try
            Answers.Enqueue(Report(Sub(d)
                                       url = Member(Of String)(d, "sURL")
                                       Click(d, "btExcel")
                                       Click(d, "btWord")
                                   End Sub))
            ClickMenu(main, "mnuListEst")
            For Each m In {"mnuListAsp", "mnuListAsps"}
                Answers.Enqueue(Report())
                ClickMenu(main, m)
            Next
        Finally
            Console.SetOut(stdout)
        End Try
        Assert.All({"Listado de Estudiantes", "Luis", "Ana", "Eva", "Juan"}, Sub(n) Assert.Contains(n, pages(0)))
        Assert.All({"Listado de Aspectos de Oratoria", "Lectura exacta", "Pausas"}, Sub(n) Assert.Contains(n, pages(1)))
        Assert.All({"Listado de Marcos de Circunstancias", "Casa en casa"}, Sub(n) Assert.Contains(n, pages(2)))
        For Each host In {"Excel", "Word"}
            Assert.Contains(String.Format("{0} stand-in: showing {1} ({2} bytes)", host, url, New FileInfo(url).Length), out.ToString())
        Next
    End Sub

    <Fact>
    Public Sub GeneralStatisticsCountTheData()
        ClickMenu(main, "mnuEstadisticas")
        Assert.Equal({"Tipos de Discursos|6", "Categorias|3", "Aspectos de Oratoria|2", "Marcos de Circunstancias|1", "Estados|2", "Semanas con programa de la escuela|2",
                      "Partes de la escuela|5", "Estudiantes|4", "Grupos de Estudio del Libro|1", "Asignaciones de la escuela|6", "Calificaciones|6", "Sugerencias|0",
                      "Asignaciones en el Histórico|0"}, Rows(Child(Of frmBorrarMes)(main), "lvDatos"))
    End Sub

    <Fact>
    Public Sub MeetingStatisticsCountTheMonthsChosen()
        ClickMenu(main, "mnuEstEscuela")
        Dim f = Child(Of frmEstadisticas)(main)
        Dim counts = Function(m As Integer, months As Integer)
                         Month(f, m, months)
                         Click(f, "btEstadistica")
                         Return String.Join(",", Rows(f, "lvDatos", 1))
                     End Function
        ' given, presented (final state), %, teaching (part 3), student, substituted, student presented, with exercises, concluded, % concluded
        Assert.Equal("6,4,66.67%,1,5,0,5,2,2,40%", counts(3, 1))
        Assert.Equal("6,4,66.67%,1,5,0,5,2,2,40%", counts(4, 2))
        Assert.Equal("0,0,0%,0,0,0,0,0,0,0%", counts(4, 1))
        ' a range that starts before January is refused, the list kept
        Assert.Equal("0,0,0%,0,0,0,0,0,0,0%", counts(3, 4))
        Assert.Contains(Seen, Function(s) s.Contains("El rango se sale del año seleccionado"))
    End Sub

    <Fact>
    Public Sub CounselPointUseIsCountedOverTheMonthsChosen()
        Click(main, "btAspectos")
        Dim f = Child(Of frmAOControl)(main)
        Month(f, 4, 2)
        Click(f, "btBuscar")
        ' uses, not concluded, last date
        Assert.Equal({"1|X|||Lectura exacta|3|2|13/03/2025", "2||X|X|Pausas|2|1|13/03/2025"}, Rows(f, "lvLista"))
        Answers.Enqueue(Report())
        Click(f, "btPrintList")
        Assert.Contains("1 X Lectura exacta 3 2 13/03/2025 2 X X Pausas 2 1 13/03/2025", pages(0))
        Month(f, 4, 1)
        Click(f, "btBuscar")
        Assert.Equal({"1|X|||Lectura exacta|||", "2||X|X|Pausas|||"}, Rows(f, "lvLista"))
    End Sub

End Class
