Imports System.Reflection
Imports dormevan.Library

''' <summary>The catalogue screens of Datos (categories, states, groups, sexes, note types) and the notes of Reunión.</summary>
Public Class CatalogueScreenTests

    ''' <summary>Sets the named controls of the edit panel (text, number, check, date) and confirms it.</summary>
    Private Shared Sub Fill(ByVal f As Form, ByVal ok As String, ByVal ParamArray pairs() As Object)
        For i = 0 To pairs.Length - 1 Step 2
            Dim c = Ctl(Of Control)(f, CStr(pairs(i)))
            If TypeOf c Is NumericUpDown Then
                CType(c, NumericUpDown).Value = CDec(pairs(i + 1))
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = CBool(pairs(i + 1))
            ElseIf TypeOf c Is DateTimePicker Then
                CType(c, DateTimePicker).Value = CDate(pairs(i + 1))
            Else
                c.Text = CStr(pairs(i + 1))
            End If
        Next
        Ctl(Of Button)(f, ok).PerformClick()
    End Sub

    Private Shared Sub Add(ByVal f As Form, ByVal ParamArray pairs() As Object)
        Ctl(Of Button)(f, "btAgregar").PerformClick()
        Fill(f, "btSiModificar", pairs)
    End Sub

    ''' <summary>Selects the row whose first column (or tag) is the given text, then clicks the button.</summary>
    Private Shared Sub RowThen(ByVal f As Form, ByVal list As String, ByVal id As String, ByVal button As String)
        Dim lv = Ctl(Of ListView)(f, list)
        lv.SelectedItems.Clear()
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = id OrElse id.Equals(i.Tag)).Selected = True
        Ctl(Of Button)(f, button).PerformClick()
        Pump(100)
    End Sub

    Private Shared Sub Delete(ByVal f As Form, ByVal id As String, Optional ByVal list As String = "lvLista", Optional ByVal button As String = "btBorrar")
        Answers.Enqueue(Press("Yes"))
        RowThen(f, list, id, button)
    End Sub

    Private Shared Sub Save(ByVal f As Form)
        Answers.Enqueue(Press("OK"))
        Ctl(Of Button)(f, "btGuardar").PerformClick()
        Pump(100)
    End Sub

    Private Shared Sub ClickLink(ByVal f As Form, ByVal name As String, ByVal answer As Func(Of Form, Boolean))
        Answers.Enqueue(answer)
        Dim lnk = Ctl(Of LinkLabel)(f, name)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
        Pump(100)
    End Sub

    ''' <summary>Answers the pick list (frmListado): selects the row with this ID and accepts.</summary>
    Private Shared Function Pick(ByVal id As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If f.GetType().Name <> "frmListado" Then Return False
                   Ctl(Of ListView)(f, "lvValor").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = id).Selected = True
                   Ctl(Of Button)(f, "btAceptar").PerformClick()
                   Return True
               End Function
    End Function

    Private Shared Function Rows(ByVal xpath As String) As String()
        Return LoadXml("DATA.xml").SelectNodes(xpath).Cast(Of XmlElement)().Select(Function(x) String.Join("|", x.Attributes.Cast(Of XmlAttribute)().Select(Function(a) a.Value))).ToArray()
    End Function

    Private Shared Function Listed(ByVal f As Form) As String()
        Return Ctl(Of ListView)(f, "lvLista").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub CategoriesKeepTheirPartTypesAndRefuseADuplicate()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantCat")
            Dim f = Child(Of frmMantCateg)(main)
            Add(f, "txtNombre", "Jovenes", "txtDetalle", "menores", "nudMeses", 2)
            Add(f, "txtNombre", "Ancianos")
            RowThen(f, "lvLista", "8", "btModificar")
            Fill(f, "btSiModificar", "txtNombre", "Mayores", "nudMeses", 3)
            Dim refused = Function() Seen.Where(Function(s) s.Contains("La categoría ya contiene este discurso")).Count()
            For Each dis In {"1", "2", "1"}
                RowThen(f, "lvLista", "7", "btAgregarD")
                ClickLink(f, "lnkTipo", Pick(dis))
                Ctl(Of Button)(f, "btSiModificarD").PerformClick()
            Next
            ' a second link to part type 1 is refused
            Assert.Equal(1, refused())
            Ctl(Of Button)(f, "btNoModificarD").PerformClick()
            ' changing the second part type into the first one is refused, keeping its own is not
            For Each dis In {"1", "2"}
                RowThen(f, "lvDetalle", "2", "btModificarD")
                ClickLink(f, "lnkTipo", Pick(dis))
                Ctl(Of Button)(f, "btSiModificarD").PerformClick()
            Next
            Pump()
            Assert.Equal(2, refused())
            Delete(f, "1", "lvDetalle", "btBorrarD")
            Save(f)
            Assert.Equal({"1|Hombres||1", "2|Mujeres||1", "6|No activo||1", "7|Jovenes|menores|2", "8|Mayores||3"}, Rows("//CATEGORIAS/*"))
            Assert.Equal({"7|2"}, Rows("//DISXCATS/*[@ID_CAT=7]"))
            f.Close()
            ClickMenu(main, "mnuMantCat")
            Assert.Equal({"1", "2", "6", "7", "8"}, Listed(Child(Of frmMantCateg)(main)))
        Finally
            CloseMain(main)
        End Try
    End Sub

    ''' <summary>Deleting a category takes its part-type links; closing with unsaved changes asks, and
    ''' FormDisposing reaches Guardar or (late-bound, any case) cancelar, and tells a save that fails.</summary>
    <Fact>
    Public Sub CategoryDeletionTakesItsLinksAndClosingSavesOrDrops()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantCat")
            Dim f = Child(Of frmMantCateg)(main)
            Delete(f, "1")
            Add(f, "txtNombre", "Provisional")
            Answers.Enqueue(Press("No"))
            f.Close()
            Pump()
            Assert.NotNull(modFunction.XML_DATA.SelectSingleNode("//CATEGORIA[@ID=1]"))
            Assert.Null(modFunction.XML_DATA.SelectSingleNode("//CATEGORIA[@NOMBRE='Provisional']"))
            ClickMenu(main, "mnuMantCat")
            f = Child(Of frmMantCateg)(main)
            Delete(f, "1")
            ' nothing is selected now, so the deleted category's links are no longer listed
            Assert.Empty(Ctl(Of ListView)(f, "lvDetalle").Items)
            Answers.Enqueue(Press("Yes"))
            f.Close()
            Pump()
            Assert.Empty(Rows("//CATEGORIA[@ID=1]"))
            Assert.Empty(Rows("//DISXCAT[@ID_CAT=1]"))
            Assert.NotEmpty(Rows("//DISXCAT[@ID_CAT=2]"))
            ClickMenu(main, "mnuMantCat")
            f = Child(Of frmMantCateg)(main)
            Delete(f, "2")
            IO.File.Delete(DataPath("DATA.xml"))
            Answers.Enqueue(Press("Yes"))
            f.Close()
            Pump()
            Assert.Contains(Seen, Function(s) s.Contains("DATA.xml"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub StatesTakeTheirColourFromThePicker()
        ResetData()
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuMantEsta")
            Dim f = Child(Of frmMantEstado)(main)
            Ctl(Of Button)(f, "btAgregar").PerformClick()
            ClickLink(f, "lnkColor", Function(p)
                                         If p.GetType().Name <> "ColorPickerForm" Then Return False
                                         Ctl(Of TrackBar)(p, "trbGreen").Value = 128
                                         Ctl(Of TrackBar)(p, "trbRed").Value = 255
                                         Return Press("Aceptar")(p)
                                     End Function)
            Fill(f, "btSiModificar", "txtNombre", "Pendiente", "ckAsignar", True)
            Add(f, "txtNombre", "Borrable")
            RowThen(f, "lvLista", "1", "btModificar")
            Fill(f, "btSiModificar", "txtNombre", "Por asignar")
            Delete(f, "2")
            Save(f)
            Assert.Equal({"1|Por asignar|TRUE|" & Color.FromArgb(255, 128, 0).ToArgb()}, Rows("//ESTADOS/*"))
            Ctl(Of Button)(f, "btCerrar").PerformClick()
            ClickMenu(main, "mnuMantEsta")
            Dim item = Ctl(Of ListView)(Child(Of frmMantEstado)(main), "lvLista").Items(0)
            Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), item.SubItems(3).BackColor.ToArgb())
        Finally
            CloseMain(main)
        End Try
    End Sub

    ''' <summary>Groups, sexes (menu item hidden: its handler opens it) and note types; Cancelar after a
    ''' deletion brings the record back.</summary>
    <Theory>
    <InlineData("mnuMantGrupo", "GRUPOS", "txtSuper", "Ana", "Luis")>
    <InlineData("MenuItem2", "SEXOS", "nupDiscursos", "2", "3")>
    <InlineData("mnuTipoNota", "TIPO_NOTAS", "txtNombre", "Aviso", "Visita")>
    Public Sub PlainCatalogueKeepsItsRecords(ByVal menu As String, ByVal section As String, ByVal field As String, ByVal first As String, ByVal changed As String)
        ResetData()
        Dim main = StartMain()
        Try
            Dim before = Rows("//" & section & "/*")
            ClickMenu(main, menu)
            Dim f = main.ActiveMdiChild
            Add(f, "txtNombre", "Uno", field, first)
            Add(f, "txtNombre", "Dos", field, first)
            Dim ids = Listed(f).Skip(before.Length).ToArray()
            RowThen(f, "lvLista", ids(1), "btModificar")
            Fill(f, "btSiModificar", field, changed)
            Delete(f, ids(0))
            Save(f)
            Dim saved = Rows("//" & section & "/*")
            Assert.Equal(before, saved.Take(before.Length))
            Assert.Equal(before.Length + 1, saved.Length)
            Assert.StartsWith(ids(1) & "|", saved.Last())
            Assert.Contains("|" & changed, saved.Last())
            Delete(f, ids(1))
            Answers.Enqueue(Press("Yes"))
            Ctl(Of Button)(f, "btCancelar").PerformClick()
            Pump()
            Assert.Contains(ids(1), Listed(f))
            Ctl(Of Button)(f, "btCerrar").PerformClick()
            Pump()
            Assert.Equal(saved, Rows("//" & section & "/*"))
            ClickMenu(main, menu)
            Assert.Equal(saved.Length, Listed(main.ActiveMdiChild).Length)
            ' an add that is discarded leaves the next edit in its place
            f = main.ActiveMdiChild
            Add(f, "txtNombre", "Tres", field, first)
            Ctl(Of Button)(f, "btAgregar").PerformClick()
            Ctl(Of Button)(f, "btNoModificar").PerformClick()
            RowThen(f, "lvLista", ids(1), "btModificar")
            Fill(f, "btSiModificar", field, first)
            Save(f)
            Assert.StartsWith(ids(1) & "|", Rows("//" & section & "/*")(saved.Length - 1))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub NotesAreWrittenCheckedAndCancelled()
        ResetData("TIPO_NOTAS|<TIPO ID=""1"" NOMBRE=""Aviso"" />")
        Dim main = StartMain()
        Try
            ClickMenu(main, "mnuNotas")
            Dim f = Child(Of frmNotas)(main)
            For Each note In {"Uno", "Dos"}
                Ctl(Of Button)(f, "btAgregar").PerformClick()
                ClickLink(f, "lnkTipo", Pick("1"))
                Fill(f, "btSiModificar", "dtpFecha", New Date(2024, 3, 5), "txtNota", note, "ckRecordar", note = "Uno")
            Next
            RowThen(f, "lvLista", "2", "btModificar")
            Fill(f, "btSiModificar", "txtNota", "Dos bis")
            Ctl(Of ListView)(f, "lvLista").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "2").Checked = True
            Delete(f, "1")
            Save(f)
            Assert.Equal({"2|1|05/03/2024|Dos bis|TRUE"}, Rows("//NOTAS/*"))
            ' a cancelled edit is dropped, and the screen can still save afterwards
            RowThen(f, "lvLista", "2", "btModificar")
            Fill(f, "btSiModificar", "txtNota", "Descartada")
            Answers.Enqueue(Press("Yes"))
            Ctl(Of Button)(f, "btCancelar").PerformClick()
            Pump()
            Save(f)
            Assert.Equal({"2|1|05/03/2024|Dos bis|TRUE"}, Rows("//NOTAS/*"))
            Assert.DoesNotContain(Seen, Function(s) s.Contains("rror"))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub RemindersOpenAtStartWhenTheSettingAsks()
        ResetData("NOTAS|<NOTA ID=""1"" ID_TIPO="""" FECHA=""01/02/2024"" NOTA=""Recordar"" RECORDAR=""TRUE"" />" &
                  "<NOTA ID=""2"" ID_TIPO="""" FECHA=""02/02/2024"" NOTA=""Otra"" RECORDAR=""FALSE"" />")
        Dim config = LoadXml("CONFIG.xml")
        CType(config.SelectSingleNode("//GENERAL"), XmlElement).SetAttribute("VIEWINITNOTES", "TRUE")
        config.Save(DataPath("CONFIG.xml"))
        Dim main = StartMain()
        Try
            Dim f = Child(Of frmNotas)(main)
            Assert.Equal({"1"}, Listed(f))
            Ctl(Of ListView)(f, "lvLista").Items(0).Checked = False
            Save(f)
            Assert.Equal({"1||01/02/2024|Recordar|FALSE", "2||02/02/2024|Otra|FALSE"}, Rows("//NOTAS/*"))
        Finally
            CloseMain(main)
        End Try
    End Sub

End Class
