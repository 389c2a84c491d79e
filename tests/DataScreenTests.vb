Imports System.Reflection
Imports dormevan.Library

''' <summary>Data screens of Datos › Discursantes, Aspectos, Marcos and Discursos, used from the main window's menu.</summary>
Public Class DataScreenTests

    Private Const Luis As String = "ESTUDIANTES|<ESTUDIANTE ID=""5"" NOMBRE=""Luis"" APELLIDOS=""Mora"" SEXO=""1"" ID_CAT=""1"" />"
    Private Const Aspects As String = "||ASPECTOS|<ASPECTO ID=""1"" NOMBRE=""Pausas"" LECTURA=""TRUE"" DEMOSTRACION=""FALSE"" DISCURSO=""FALSE"" ACTIVO=""True"" /><ASPECTO ID=""2"" NOMBRE=""Fluidez"" LECTURA=""FALSE"" DEMOSTRACION=""FALSE"" DISCURSO=""TRUE"" ACTIVO=""True"" />"

    ''' <summary>Fills text, check and numeric boxes: "name=value".</summary>
    Private Shared Sub Fill(ByVal f As Form, ByVal ParamArray pairs As String())
        For Each p In pairs
            Dim kv = p.Split("="c), c = f.Controls.Find(kv(0), True).First()
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = CBool(kv(1))
            ElseIf TypeOf c Is NumericUpDown Then
                CType(c, NumericUpDown).Value = CDec(kv(1))
            Else
                c.Text = kv(1)
            End If
        Next
    End Sub

    Private Shared Sub Click(ByVal f As Form, ByVal ParamArray buttons As String())
        For Each b In buttons
            Ctl(Of Button)(f, b).PerformClick()
            Pump(50)
        Next
    End Sub

    ''' <summary>Selects the row whose first cell is the given text.</summary>
    Private Shared Sub Row(ByVal f As Form, ByVal id As String, Optional ByVal list As String = "lvLista")
        Dim lv = Ctl(Of ListView)(f, list)
        lv.SelectedItems.Clear()
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = id).Selected = True
        Pump(50)
    End Sub

    ''' <summary>Raises a control's own mouse click or link click, as the user's click does.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
        Pump(50)
    End Sub

    ''' <summary>Clicks a link that opens a picker, and picks the row with the given ID there.</summary>
    Private Shared Sub Link(ByVal f As Form, ByVal name As String, ByVal id As String)
        Answers.Enqueue(Pick(id))
        Dim l = Ctl(Of LinkLabel)(f, name)
        Raise(l, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(l.Links(0)))
    End Sub

    Private Shared Function Pick(ByVal id As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If Not TypeOf f Is frmListado Then Return False
                   Row(f, id, "lvValor")
                   Click(f, "btAceptar")
                   Return True
               End Function
    End Function

    Private Shared Sub ClickCell(ByVal f As Form, ByVal id As String, ByVal col As Integer, Optional ByVal list As String = "lvLista")
        Row(f, id, list)
        Dim lv = Ctl(Of ListView)(f, list), r = lv.SelectedItems(0).SubItems(col).Bounds
        Raise(lv, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
    End Sub

    Private Shared Function Count(ByVal file As String, ByVal xpath As String) As Integer
        Return LoadXml(file).SelectNodes(xpath).Count
    End Function

    <Fact>
    Public Sub StudentsWithRoomsPerPartAndPartsFromTheCategoryOnClose()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuEstEstudiante")
            Dim f = Child(Of frmMantEst)(main)
            Fill(f, "ckIngreso=False")
            Click(f, "btAgregar")
            Fill(f, "txtNombre=Juan", "txtApellidos=Pérez")
            Click(f, "btSiModificar")
            Assert.Contains(Seen, Function(s) s.Contains("De indicar el sexo"))
            Link(f, "lnkSexo", "1")
            Link(f, "lnkCategoria", "1")
            Click(f, "btSiModificar")
            ' the grid of part types x rooms opens for him: Lectura in room 1, Discurso in every room
            ClickCell(f, "1", 2, "lvAsignaciones")
            ClickCell(f, "4", 2, "lvAsignaciones")
            ClickCell(f, "4", 3, "lvAsignaciones")
            Click(f, "btAsignOK")
            Row(f, "1")
            For i = 1 To 2 ' Demostración in room 2, twice: the second is refused
                Answers.Enqueue(Pick("2"))
                Click(f, "btAgregarD")
                Ctl(Of ComboBox)(f, "cboSala").SelectedIndex = 2
                Click(f, "btSiModificarD")
            Next
            Assert.Contains(Seen, Function(s) s.Contains("ya puede presentar"))
            ' after the refused part type, an edit of the student is an edit, not a new student
            Click(f, "btNoModificarD")
            Row(f, "1")
            Click(f, "btModificar")
            Fill(f, "txtTelefono=555-1234")
            Click(f, "btSiModificar", "btAgregar")
            Fill(f, "txtNombre=Ana", "txtApellidos=Gómez")
            Link(f, "lnkSexo", "2")
            Link(f, "lnkCategoria", "2")
            Click(f, "btSiModificar", "btAsigCancel")
            Answers.Enqueue(Function(h) TypeOf h Is frmHTML AndAlso Press("Cerrar")(h))
            Click(f, "btPrintList", "btGuardar")
            Assert.Empty(Answers)
            Dim data = LoadXml("DATA.xml")
            Assert.Equal("555-1234", data.SelectSingleNode("//ESTUDIANTE[@NOMBRE='Juan']/@TELEFONO").Value)
            Assert.Equal({"1:1", "4:0", "2:2"}, data.SelectNodes("//DISXEST[@ID_EST='1']").Cast(Of XmlElement)().Select(Function(x) x.GetAttribute("ID_DIS") & ":" & x.GetAttribute("SALA")).ToArray())
            ' on close only Ana lacks part types: she gets those of her category, Juan keeps his rooms
            Answers.Enqueue(Press("Yes"))
            Click(f, "btCerrar")
            Assert.Contains(Seen, Function(s) s.Contains("Existe 1 estudiante"))
            Assert.Equal(4, Count("DATA.xml", "//DISXEST[@ID_EST='2' and @SALA='0']"))
            Assert.Equal(3, Count("DATA.xml", "//DISXEST[@ID_EST='1']"))
            ClickMenu(main, "mnuEstEstudiante")
            Assert.Equal(2, Ctl(Of ListView)(Child(Of frmMantEst)(main), "lvLista").Items.Count)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAStudentTakesHisRecordsAndLaterEditsAndCancelsStillSave()
        ResetData(Luis & "||HISTASIG|<HIST ID_EST=""5"" FECHA=""03/12/2026"" ID_DIS=""1"" />||DISXESTS|<DISXEST ID_EST=""5"" ID_DIS=""1"" SALA=""0"" />", "ASIGNACIONES|<ASIGNACION ID="""" ID_EST=""5"" ID_ASP=""13"" CONCLUSION=""TRUE"" /><ASIGNACION ID="""" ID_EST=""5"" ID_ASP=""3"" CONCLUSION=""TRUE"" />")
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuEstEstudiante")
            Dim f = Child(Of frmMantEst)(main)
            ' his concluded counsel points, 13 then 3
            Assert.Equal("13,3", Ctl(Of ListView)(f, "lvLista").Items(0).SubItems(12).Text)
            Fill(f, "ckIngreso=False")
            Dim add = Sub(name As String)
                          Click(f, "btAgregar")
                          Fill(f, "txtNombre=" & name)
                          Link(f, "lnkSexo", "2")
                          Click(f, "btSiModificar", "btAsigCancel")
                      End Sub
            Row(f, "5")
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar")
            ' nothing is selected now, so his part types are no longer listed
            Assert.Empty(Ctl(Of ListView)(f, "lvDetalle").Items)
            add("Rosa")
            Click(f, "btGuardar")
            ' following Rosa, then adding a student, keeps her row hers
            Row(f, LoadXml("DATA.xml").SelectSingleNode("//ESTUDIANTE/@ID").Value)
            Click(f, "btSeguimiento")
            Application.OpenForms.OfType(Of frmSeguimiento)().Single().Dispose()
            add("Temporal")
            Assert.Equal({"Rosa", "Temporal"}, Ctl(Of ListView)(f, "lvLista").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
            Answers.Enqueue(Press("Yes"))
            Click(f, "btCancelar")
            add("Eva")
            Click(f, "btGuardar")
            Assert.Equal({"Rosa", "Eva"}, LoadXml("DATA.xml").SelectNodes("//ESTUDIANTE/@NOMBRE").Cast(Of XmlNode)().Select(Function(a) a.Value).ToArray())
            Assert.Equal(0, Count("DATA.xml", "//*[@ID_EST='5']") + Count("SCHOOL.xml", "//*[@ID_EST='5']"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub HistoryOfAStudentWithAnOutOfProgrammeAspect()
        ResetData(Luis & Aspects)
        Dim main = StartMain()
        Try
            Answers.Enqueue(Pick("5"))
            ClickMenu(main, "mnuAsignaciones")
            Dim f = Child(Of frmMantAsigEst)(main)
            Click(f, "btAgregar")
            Link(f, "lnkAsignacion", "1")
            Fill(f, "nudSala=2", "txtDetalle=Primera", "txtAspecto=Pausas")
            Ctl(Of TextBox)(f, "txtAspecto").Tag = "1"
            Click(f, "btSiModificar", "btAgregar")
            Link(f, "lnkAsignacion", "2")
            Fill(f, "ckAyudante=True")
            Click(f, "btSiModificar")
            Dim lv = Ctl(Of ListView)(f, "lvLista")
            lv.Items(0).Selected = True
            Click(f, "btModificar")
            Fill(f, "txtDetalle=Corregida")
            Click(f, "btSiModificar")
            lv.SelectedItems.Clear()
            lv.Items(1).Selected = True
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar", "btGuardar", "btCerrar")
            Dim h = LoadXml("DATA.xml").SelectNodes("//HIST[@ID_EST='5']").Cast(Of XmlElement)().Single()
            Assert.Equal({"1", "2", "1", "Corregida"}, {h.GetAttribute("ID_DIS"), h.GetAttribute("SALA"), h.GetAttribute("ID_ASP"), h.GetAttribute("COMENTARIO")})
            ' the aspect is recorded once as given outside the programme, however often the row is edited
            Assert.Equal(1, Count("SCHOOL.xml", "//ASIGNACION[@ID='' and @ID_EST='5' and @ID_ASP='1' and @CONCLUSION='TRUE']"))
            Answers.Enqueue(Pick("5"))
            ClickMenu(main, "mnuAsgAnt")
            Assert.Equal(1, Ctl(Of ListView)(Child(Of frmMantAsigEst)(main), "lvLista").Items.Count)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub AspectsOutsideTheProgrammeMarkedByClickingCells()
        ResetData(Luis & Aspects)
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuAOFuera")
            Dim f = Child(Of frmMantAOEst2)(main)
            ' no student chosen yet: nothing to change
            Row(f, "1")
            Click(f, "btModificar")
            Assert.False(Ctl(Of Control)(f, "paValues").Visible)
            Link(f, "lnkEstudiante", "5")
            ClickCell(f, "1", 5)
            ClickCell(f, "2", 7)
            ClickCell(f, "2", 5)
            Row(f, "1")
            Click(f, "btModificar")
            Fill(f, "ckConc=False")
            Click(f, "btSiModificar", "btGuardar")
            Dim a = LoadXml("SCHOOL.xml").SelectNodes("//ASIGNACION[@ID_EST='5']").Cast(Of XmlElement)().Single()
            Assert.Equal({"", "1", "TRUE", "TRUE", "FALSE"}, {a.GetAttribute("ID"), a.GetAttribute("ID_ASP"), a.GetAttribute("ASIGNACION"), a.GetAttribute("EJERCICIOS"), a.GetAttribute("CONCLUSION")})
            ' Asignado unticked with Ejercicios still ticked keeps the record
            Row(f, "1")
            Click(f, "btModificar")
            Fill(f, "ckAsig=False")
            Click(f, "btSiModificar", "btGuardar")
            a = LoadXml("SCHOOL.xml").SelectNodes("//ASIGNACION[@ID_EST='5']").Cast(Of XmlElement)().Single()
            Assert.Equal({"FALSE", "TRUE"}, {a.GetAttribute("ASIGNACION"), a.GetAttribute("EJERCICIOS")})
            ' a cancel reloads the data, and what is marked afterwards still saves
            ClickCell(f, "2", 6)
            Answers.Enqueue(Press("Yes"))
            Click(f, "btCancelar")
            ClickCell(f, "2", 6)
            Click(f, "btGuardar")
            Assert.Equal(2, Count("SCHOOL.xml", "//ASIGNACION[@ID_EST='5']"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub AspectsWithTheirPoints()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantAsp")
            Dim f = Child(Of frmMantAspec)(main)
            Click(f, "btAgregar")
            Fill(f, "txtNombre=Pausas", "ckLectura=True")
            Click(f, "btSiModificar", "btAgregar")
            Fill(f, "txtNombre=Fluidez", "ckDiscurso=True")
            Link(f, "lnkCategoria", "1")
            Click(f, "btSiModificar")
            For Each asp In {"1", "2"}
                Row(f, asp)
                Click(f, "btAgregarD")
                Fill(f, "txtNombreD=Punto " & asp, "txtPagina=12", "txtDetalle=Detalle")
                Click(f, "btSiModificarD")
            Next
            ' with no aspect selected, no aspect's points are listed
            Ctl(Of ListView)(f, "lvLista").SelectedItems.Clear()
            Pump(50)
            Assert.Empty(Ctl(Of ListView)(f, "lvDetalle").Items)
            Row(f, "2")
            Click(f, "btModificar")
            Fill(f, "txtImplica=Hablar sin prisa")
            Click(f, "btSiModificar")
            Row(f, "1")
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar", "btGuardar")
            Dim data = LoadXml("DATA.xml")
            ' the second aspect added starts active, as the first
            Assert.Equal({"Hablar sin prisa", "True"}, {"IMPLICA", "ACTIVO"}.Select(Function(a) data.SelectSingleNode("//ASPECTO[@NOMBRE='Fluidez' and @DISCURSO='TRUE']/@" & a).Value))
            Assert.Equal(1, data.SelectNodes("//ASPECTO").Count)
            ' the deleted aspect takes its points with it
            Assert.Equal(1, data.SelectNodes("//ASPECTO_DETALLE/*").Count)
            Assert.Equal(1, data.SelectNodes("//ASPECTO_DETALLE/*[@ID_ASP='2' and @NOMBRE='Punto 2' and @PAGINA='12' and @DETALLE='Detalle']").Count)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub Settings()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantMar")
            Dim f = Child(Of frmMantMarcos)(main)
            Click(f, "btAgregar")
            Fill(f, "txtNombre=Casa")
            Click(f, "btSiModificar", "btAgregar")
            Fill(f, "txtNombre=Calle", "ckOtro=True")
            Click(f, "btSiModificar")
            Row(f, "1")
            Click(f, "btModificar")
            Fill(f, "txtDetalle=Visita en casa")
            Click(f, "btSiModificar")
            Row(f, "2")
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar", "btGuardar", "btCerrar")
            Assert.Equal("1 Casa Visita en casa FALSE", String.Join(" ", LoadXml("DATA.xml").SelectNodes("//MARCO/@*").Cast(Of XmlNode)().Select(Function(x) x.Value)))
            ClickMenu(main, "mnuMantMar")
            Assert.Equal(1, Ctl(Of ListView)(Child(Of frmMantMarcos)(main), "lvLista").Items.Count)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub PartTypes()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantDis")
            Dim f = Child(Of frmMantDisc)(main)
            Click(f, "btAgregar")
            Fill(f, "txtSiglas=R", "txtNombre=Revisita", "txtTiempo=4", "ckAyudante=True", "ckAsignacion=True")
            Link(f, "lnkSexo", "3")
            Click(f, "btSiModificar", "btAgregar")
            Fill(f, "txtSiglas=E", "txtNombre=Estudio")
            Click(f, "btSiModificar")
            Row(f, "51")
            Click(f, "btModificar")
            Fill(f, "txtMensaje=Con ayudante")
            Click(f, "btSiModificar")
            Row(f, "52")
            Answers.Enqueue(Press("Yes"))
            Click(f, "btBorrar", "btGuardar")
            Dim d = CType(LoadXml("DATA.xml").SelectSingleNode("//DISCURSO[@ID='51']"), XmlElement)
            Assert.Equal({"Revisita", "3", "TRUE", "Con ayudante"}, {d.GetAttribute("NOMBRE"), d.GetAttribute("SEXO_EST"), d.GetAttribute("AYUDANTE"), d.GetAttribute("MENSAJE")})
            Assert.Equal(7, Count("DATA.xml", "//DISCURSO"))
        Finally
            CloseMain(main)
        End Try
    End Sub

End Class
