Imports dormevan.Library.modFunction.eFunction
Imports dormevan.NavigationBar
Imports System.Windows.Forms.SystemInformation
Imports dormevan.LM.modPublic

Imports dormevan.Library

Partial Public Class MDITS2

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles startup and menu routing for the main MDI window. LoadData runs the startup
    ''' sequence: it gates entry on the first command-line argument or Login, loads images, sets the
    ''' culture, loads data, shows notes and rebuilds the navigation bar, with DoEvents between
    ''' steps so the window keeps repainting. The Load event closes the wait screen and calls
    ''' UpdateProgram, which launches the external updater and then migrates the shared XML_DATA
    ''' document and saves it to DATA.xml. Many menu handlers open a child form with this window as
    ''' MDI parent, and button handlers mostly forward to them. Closing always passes through
    ''' NotClose, which can veto the close or restore the culture, save a backup and exit.
    ''' </summary>
    Private Sub LoadData()
        ' The first command-line argument is compared with noPass below; with no argument the
        ' placeholder "." is compared instead, so Login runs unless noPass trims to that same
        ' text.
        Dim sArgv As String = "."
        If My.Application.CommandLineArgs.Count > 0 Then
            sArgv = My.Application.CommandLineArgs(0)
        End If
        Refresh()
        ' Refresh followed by DoEvents lets the window paint before the slower loading steps; each
        ' later DoEvents does the same, which also lets queued events run in between.
        Application.DoEvents()

        LoadConfig()
        Application.DoEvents()

        'Obliga a que se cambie la clave para ingresar
        If sArgv.Trim.ToLower = noPass.Trim.ToLower Then
            ' A match (trimmed, case-insensitive) skips Login and only shows this notice;
            ' otherwise a failed Login reaches End, which stops the process at once without
            ' raising MDITS_Closing, so NotClose and its backup do not run.
            MessageBox.Show("El asistente se abrirá, pero es necesario que se cambie la clave de acceso para controlar el acceso a los datos" & vbLf & _
            "Vaya a Configuración y cambie la clave (password) del sistema" & vbLf & vbLf & _
            "Gracias", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not Login() Then
            End
        End If
        Application.DoEvents()

        LoadImages()
        Application.DoEvents()

        ' Culture is set after login and before LoadTotalData, so anything LoadTotalData formats
        ' or parses on this thread uses the forced separators and date pattern.
        Culture()
        Application.DoEvents()

        LoadTotalData()
        Application.DoEvents()

        ViewNotes()
        Application.DoEvents()

        AjustaBarras()

        ' bInit turns False only after every step above has run; code that reads it sees startup
        ' as still in progress until here.
        bInit = False
    End Sub
    ''' <summary>
    ''' Load runs before the form is first shown, so any message boxes from the update step appear
    ''' before the main window is visible.
    ''' </summary>
    Private Sub MDITS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' sustituye el proceso del formulario de introducción
        CloseWait()
        Application.DoEvents()

        UpdateProgram()
    End Sub
    ''' <summary>
    ''' The two Try blocks are independent: a failure writing or launching the updater does not stop
    ''' the data migration, and both blocks swallow their errors. From Load, Show is False, so the
    ''' updater receives an empty argument.
    ''' </summary>
    Private Sub UpdateProgram(Optional ByVal Show As Boolean = False)
        Try
            Dim sShow As String = IIf(Show, "visible", ""), sProgramName As String = IO.Path.Combine(Application.StartupPath, "dormevan.Version.exe")
            SaveToDisk("dormevan.Version.exe", sProgramName)
            ' Shell starts the updater without waiting for it, so startup continues while it runs.
            Shell(sProgramName & " " & sShow, AppWinStyle.NormalFocus)
        Catch ex2 As Exception
        End Try

        Try
            ' The data migration runs before the Ver_Anual.xml prompt, whatever the user answers
            ' there.
            UpdateSchool2LM()
            Dim sFileNewData As String = IO.Path.Combine(Application.StartupPath, "Ver_Anual.xml")
            ' Declining the update but keeping the file means this prompt repeats at every start;
            ' only accepting or deleting the file stops it.
            If IO.File.Exists(sFileNewData) Then
                If MessageBox.Show("Se ha descargado una nueva versión de los datos del programa." & vbLf & _
                      "Esto le permitirá actualizar los datos de las asignaciones de forma automática." & vbLf & vbLf & _
                      "¿Desea proceder con la actualización?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    OpenUpdateData(sFileNewData)
                Else ' borra el nuevo archivo de datos, para que no se vuelva a cargar
                    If MessageBox.Show("¿Desea eliminar el archivo de actualización automática?" & vbLf & vbLf & _
                              "De lo contrario, se le preguntará por la actualización cada vez que inicie el sistema." & vbLf & vbLf & _
                              "Gracias", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        IO.File.Delete(sFileNewData)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies two migrations to XML_DATA. The first sets SEXO_EST to "3" on the speech with ID 7
    ''' when LoadDisSex does not already return "3", then saves and reloads. The second runs only
    ''' when LoadDiscType("50", True) returns "50": it replaces three sections with those from
    ''' newData.xml, recomputes each student's ID_CAT from SEXO, adds speech rows per category,
    ''' saves and reloads. Any exception ends the method with a message box, and work done before it
    ''' stays in memory unsaved.
    ''' </summary>
    Private Sub UpdateSchool2LM()
        Dim r, r2, r3 As Xml.XmlElement, xDoc As Xml.XmlDocument
        Try
            If LoadDisSex("7") <> "3" Then
                r = CType(XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS/*[@ID='7']"), Xml.XmlElement)
                r.SetAttribute("SEXO_EST", "3")
                ' xDoc is the same object as XML_DATA; it is written to DATA.xml and LoadTotalData
                ' is called again so later reads see the change.
                xDoc = XML_DATA : xDoc.Save(Application.StartupPath & "\DATA.xml")
                LoadTotalData()
            End If

            If LoadDiscType("50", True) <> "50" Then Exit Sub

            Dim x As New Xml.XmlDocument
            ' If newData.xml is missing or invalid, Load throws here before anything is removed,
            ' so XML_DATA is left unchanged and the Catch shows the message.
            x.Load(IO.Path.Combine(Application.StartupPath, "newData.xml"))

            r = CType(XML_DATA.DocumentElement.SelectSingleNode("DISCURSOS"), Xml.XmlElement)
            XML_DATA.DocumentElement.RemoveChild(r)
            ' ImportNode with deep=True copies the section into XML_DATA's document, since a node
            ' owned by another document cannot be appended directly. Remove-then-append moves the
            ' section to the end of the root element.
            XML_DATA.DocumentElement.AppendChild(XML_DATA.ImportNode(x.DocumentElement.SelectSingleNode("DISCURSOS"), True))

            r = CType(XML_DATA.DocumentElement.SelectSingleNode("CATEGORIAS"), Xml.XmlElement)
            XML_DATA.DocumentElement.RemoveChild(r)
            XML_DATA.DocumentElement.AppendChild(XML_DATA.ImportNode(x.DocumentElement.SelectSingleNode("CATEGORIAS"), True))

            r = CType(XML_DATA.DocumentElement.SelectSingleNode("DISXCATS"), Xml.XmlElement)
            XML_DATA.DocumentElement.RemoveChild(r)
            XML_DATA.DocumentElement.AppendChild(XML_DATA.ImportNode(x.DocumentElement.SelectSingleNode("DISXCATS"), True))

            r3 = CType(XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES"), Xml.XmlElement)
            For Each r2 In r3.ChildNodes
                ' ID_CAT is rewritten for every student from SEXO alone, using the categories just
                ' imported, so earlier category choices are replaced.
                r2.SetAttribute("ID_CAT", LoadCategoryBySex(r2.GetAttribute("SEXO")))
            Next
            ' Runs after ID_CAT is set because AsignarPartesPorCategoria looks up each student's
            ' category before adding speech rows.
            AsignarPartesPorCategoria()
            xDoc = XML_DATA : xDoc.Save(Application.StartupPath & "\DATA.xml")
            LoadTotalData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' For each student, gets the category through LoadStudentCategory, gets that category's speech
    ''' list, and calls AgregaDiscurso once per ID_DIS. An exception at any student stops the loop
    ''' for all remaining students and shows the message.
    ''' </summary>
    Private Sub AsignarPartesPorCategoria()
        Dim r As Xml.XmlElement, rs As Xml.XmlNodeList, rs2 As Xml.XmlNode, sId As String
        Try
            Dim r3 As Xml.XmlElement = CType(XML_DATA.DocumentElement.SelectSingleNode("ESTUDIANTES"), Xml.XmlElement)
            For Each r In r3.ChildNodes
                rs = LoadCategorySpeeches(LoadStudentCategory(r.GetAttribute("ID"), True))
                For u As Integer = 0 To rs.Count - 1
                    rs2 = rs(u)
                    sId = rs2.Attributes.GetNamedItem("ID_DIS").Value
                    AgregaDiscurso(r.GetAttribute("ID"), sId)
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Creates or updates the DISXEST row for one student and speech pair. An existing row is
    ''' reused, so repeated runs add no duplicates. For example, a student with ID 12 whose category
    ''' lists speeches 3 and 5 ends with two rows, both with SALA set to "0", even if an existing
    ''' row had another SALA.
    ''' </summary>
    Private Sub AgregaDiscurso(ByVal IdEst As String, ByVal IdDis As String)
        Dim r, r2, r3 As Xml.XmlElement
        Try
            r = CType(XML_DATA.DocumentElement.SelectSingleNode("DISXESTS"), Xml.XmlElement)
            r2 = CType(r.SelectSingleNode("*[@ID_EST='" & IdEst & "' and @ID_DIS='" & IdDis & "']"), Xml.XmlElement)
            ' IIf evaluates both arguments, so a new element is always created, but it is only
            ' attached when no matching row was found.
            r3 = IIf(r2 Is Nothing, XML_DATA.CreateElement("DISXEST"), r2)
            r3.SetAttribute("ID_EST", IdEst)
            r3.SetAttribute("ID_DIS", IdDis)
            r3.SetAttribute("SALA", "0")
            ' AppendChild on a reused row moves it to the end of DISXESTS rather than copying it,
            ' so the pair still appears once.
            r.AppendChild(r3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Cuts a sample reference at length 18 with Print.CutText and with CutTextHTML and writes the
    ''' results to the console; errors are ignored.
    ''' </summary>
    Private Sub Prueba()
        Try
            Dim sHTML1 As String = "rs pag 125 párr 25-28 - pág 126 párr 3-5", sHTML2 As String
            Dim X As New Print
            X.CutText(sHTML1, 18, sHTML1, sHTML2)
            Console.WriteLine(sHTML1, sHTML2)
            Console.WriteLine(CutTextHTML(sHTML1, 18))
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Clearing and re-adding the five bands fixes their order, and Generar becomes the active
    ''' band. On touch screens the buttons are 60 pixels tall and the tool panel grows by 15 pixels
    ''' to fit them.
    ''' </summary>
    Private Sub AjustaBarras()
        Try
            navigator.Bands.Clear()
            navigator.Bands.Add(nav01_Generar)
            navigator.Bands.Add(nav02_Calif)
            navigator.Bands.Add(nav03_Reports)
            navigator.Bands.Add(nav04_Utils)
            navigator.Bands.Add(nav05_Cerrar)
            navigator.ActiveBand = nav01_Generar
            navigator.Select()
            If bTouchScreen Then
                navigator.ButtonHeight = 60
                paTools.Width += 15
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region " --- GENERAR --- "
    Private Sub mnuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalir.Click
        NotClose()
    End Sub

    Private Sub mnuMantCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMantCat.Click
        Dim frm As New frmMantCateg : frm.MdiParent = Me : frm.Show()
    End Sub
    ''' <summary>
    ''' The previous thread culture is kept in OldCultureInfo so NotClose can restore it on exit.
    ''' The new culture is built from SystemLocation with fixed formats: the number 1234.5 with the
    ''' N format gives "1,234.50", and both short and long dates use day/month/four-digit year.
    ''' </summary>
    Private Sub Culture()
        OldCultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        NewCultureInfo = New Globalization.CultureInfo(SystemLocation())

        NewCultureInfo.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        NewCultureInfo.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"

        NewCultureInfo.NumberFormat.CurrencyDecimalSeparator = "."
        NewCultureInfo.NumberFormat.CurrencyGroupSeparator = ","
        NewCultureInfo.NumberFormat.CurrencyDecimalDigits = 2

        NewCultureInfo.NumberFormat.NumberDecimalSeparator = "."
        NewCultureInfo.NumberFormat.NumberGroupSeparator = ","
        NewCultureInfo.NumberFormat.NumberDecimalDigits = 2

        NewCultureInfo.NumberFormat.PercentDecimalSeparator = "."
        NewCultureInfo.NumberFormat.PercentGroupSeparator = ","

        NewCultureInfo.NumberFormat.NegativeSign = "-"
        NewCultureInfo.NumberFormat.PerMilleSymbol = ","

        ' The culture is applied to the application, the UI culture and the current thread
        ' culture, so resource lookup and formatting on this thread all use it.
        Application.CurrentCulture = NewCultureInfo
        Threading.Thread.CurrentThread.CurrentUICulture = NewCultureInfo
        Threading.Thread.CurrentThread.CurrentCulture = NewCultureInfo

        Application.DoEvents()

        ' The keyboard input language is matched to the same location once the culture is set.
        ChangeLocation()
    End Sub
    ''' <summary>
    ''' Picks the first installed input language whose IETF tag, upper-cased, starts with the
    ''' upper-cased SystemLocation, so a location of "es-MX" matches the tag "ES-MX". If none
    ''' matches, or an error occurs, the input language stays as it was.
    ''' </summary>
    Private Sub ChangeLocation()
        Dim sl As String
        Try
            For Each oIL As System.Windows.Forms.InputLanguage In System.Windows.Forms.InputLanguage.InstalledInputLanguages
                sl = oIL.Culture.IetfLanguageTag.ToUpper
                If sl.StartsWith(SystemLocation().ToUpper) Then
                    Application.CurrentInputLanguage = oIL
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = oIL
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuMantGrupo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMantGrupo.Click
        Dim X As New frmMantGrupo : X.MdiParent = Me : X.Show()
    End Sub

    Private Sub mnuMantEsta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMantEsta.Click
        Dim X As New frmMantEstado : X.MdiParent = Me : X.Show()
    End Sub

    Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        NotClose()
    End Sub
    Private Sub mnuMantDis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMantDis.Click
        Dim f As New frmMantDisc : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuMantMar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMantMar.Click
        Dim f As New frmMantMarcos : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuMantAsp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMantAsp.Click
        Dim f As New frmMantAspec : f.MdiParent = Me : f.Show()
    End Sub

    Private Sub btAspectos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuMantAsp_Click(sender, e)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim f As New frmMantSexo : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuPrograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrograma.Click
        Dim f As New frmEscProgImport : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub btPrograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrograma.Click
        mnuPrograma_Click(sender, e)
    End Sub
    Private Sub mnuAsgActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAsgActual.Click
        Dim f As New frmEscAsignar(frmEscAsignar.eType.eAsignar) : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub btAsignaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAsignaciones.Click
        mnuAsgActual_Click(sender, e)
    End Sub
    Private Sub mnuSeguimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSeguimiento.Click
        Dim frm As New frmSeguimiento : frm.MdiParent = Me : frm.Show()
        ' VerSeguimiento is called after Show, with Nothing as its argument.
        frm.VerSeguimiento(Nothing)
    End Sub
    Private Sub btSeguimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSeguimiento.Click
        mnuSeguimiento_Click(sender, e)
    End Sub
    Private Sub mnuEstEstudiante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstEstudiante.Click
        Dim f As New frmMantEst : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuListTabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListTabla.Click
        Dim f As New frmTabla(True) : f.MdiParent = Me : f.Show()
    End Sub

    Private Sub btTabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTabla.Click
        mnuListTabla_Click(sender, e)
    End Sub
    Private Sub btInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInforme.Click
        mnuInfPro_Click(sender, e)
    End Sub
    Private Sub mnuInf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInf.Click
        Dim f As New frmPrintAsig : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuAsignaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAsignaciones.Click
        Dim f As New frmMantAsigEst : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuInfPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfPro.Click
        Dim f As New frmPrintProg : f.MdiParent = Me : f.Show()
    End Sub

    ''' <summary>
    ''' Opens frmPrintAsig directly, the same form mnuInf opens.
    ''' </summary>
    Private Sub btAsignacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAsignacion.Click
        Dim f As New frmPrintAsig : f.MdiParent = Me : f.Show()
    End Sub

    Private Sub MDITS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Each Resize starts a new thread running MoveInResize, whose body is empty, so the thread
        ' ends right away.
        Dim p As New System.Threading.Thread(AddressOf MoveInResize)
        p.Start()
    End Sub
    Private Sub mnuAsgAnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAsgAnt.Click
        mnuAsignaciones_Click(sender, e)
    End Sub
    Private Sub MoveInResize()
    End Sub
    Private Sub mnuBorrarMes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBorrarMes.Click
        ' Shown modally and without an MDI parent, because an MDI child cannot be shown with
        ' ShowDialog.
        Dim frm As New frmBorrarMes : frm.ShowDialog()
    End Sub
    Private Sub mnuInicializar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInicializar.Click
        ' Tipo must be set before ShowDialog so the form opens in ResetCounter mode.
        Dim frm As New frmBorrarMes : frm.Tipo = frmBorrarMes.eType.ResetCounter : frm.ShowDialog()
    End Sub
    Private Sub MDITS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling here keeps the window open whenever NotClose returns False.
        If Not NotClose() Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Returns True only after shutting down. When bAskClose is False, closing goes ahead with no
    ''' prompt; otherwise frmClose decides through bCerrar. On close, only the thread culture is
    ''' restored, a backup is saved to TSAtmp.dormevan under the startup path, and then the form is
    ''' disposed and the application exits.
    ''' </summary>
    Private Function NotClose() As Boolean
        Dim r As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Yes
        If Not bAskClose Then
        Else
            Dim frm As New frmClose : frm.ShowDialog()
            If Not frm.bCerrar Then r = Windows.Forms.DialogResult.No
        End If
        If r = Windows.Forms.DialogResult.Yes Then
            Threading.Thread.CurrentThread.CurrentCulture = OldCultureInfo
            Call SaveBakUp(Application.StartupPath & "\TSAtmp.dormevan", True)
            Dispose()
            Application.Exit()
            Return True
        Else
            ' On refusal, the navigator returns to the Generar band through both SetActiveBand and
            ' ActiveBand and is repainted.
            navigator.SetActiveBand(nav01_Generar)
            navigator.ActiveBand = nav01_Generar
            navigator.Refresh()
        End If
        Return False
    End Function
#End Region

#Region " --- RESULTADOS --- "
    Private Sub mnuResultado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultado.Click
        Dim frm As New frmPrintMes : frm.MdiParent = Me : frm.Show()
    End Sub

    Private Sub btResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResults.Click
        mnuResultado_Click(sender, e)
    End Sub
    Private Sub mnuEstadisticas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEstadisticas.Click
        ' The same form used modally by mnuBorrarMes opens here as an MDI child in ViewList mode;
        ' Tipo is set before Show.
        Dim f As New frmBorrarMes : f.MdiParent = Me : f.Tipo = frmBorrarMes.eType.ViewList : f.Show()
    End Sub
    Private Sub mnuEstEscuela_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEstEscuela.Click
        Dim f As New frmEstadisticas : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuListEst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListEst.Click
        ' ViewList is called instead of Show, so the form is displayed through whatever ViewList
        ' does.
        Dim f As New frmMantEst : f.MdiParent = Me : f.ViewList()
    End Sub
    Private Sub mnuListAsp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListAsp.Click
        Dim f As New frmMantAspec : f.MdiParent = Me : f.ViewList()
    End Sub
    Private Sub mnuEntrega_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEntrega.Click
        Dim f As New frmEntregaAsig : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub btEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEntrega.Click
        mnuEntrega_Click(sender, e)
    End Sub
    Private Sub btCalificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalificar.Click
        Dim f As New frmEscAsignar(frmEscAsignar.eType.eCalificar) : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub btPrintCalif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintCalif.Click
        Dim f As New frmPrintPCalificar : f.MdiParent = Me : f.Show()
    End Sub
    Private Sub mnuConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguracion.Click
        Dim f As New frmConfig : f.MdiParent = Me : f.Show()
    End Sub
    ''' <summary>
    ''' Saves a backup to a user-chosen .bak file, passing False to SaveBakUp, whereas NotClose's
    ''' automatic backup passes True. Cancelling the dialog saves nothing.
    ''' </summary>
    Private Sub mnuRespaldar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRespaldar.Click
        savefile.FilterIndex = 1
        savefile.Filter = "Respaldos (*.bak)|*.bak"
        ' In Visual Basic, comparing a string with Nothing treats an empty string as Nothing, so
        ' an unset or empty sBackUpPath falls back to the startup folder.
        If sBackUpPath <> Nothing Then
            savefile.InitialDirectory = sBackUpPath & "\"
        Else
            savefile.InitialDirectory = Application.StartupPath & "\"
        End If
        ' The suggested name is DORMEVAN_ followed by the year, month and day, each passed through
        ' NumberSTR with 2, then .bak.
        savefile.FileName = "DORMEVAN_" & NumberSTR(Now.Year, 2) & NumberSTR(Now.Month, 2) & NumberSTR(Now.Day, 2) & ".bak"

        Dim s As String
        If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
            s = savefile.FileName
            SaveBakUp(s, False)
        End If

    End Sub
#End Region

End Class
