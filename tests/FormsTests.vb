Imports System.Reflection

''' <summary>Every screen of the Library and of School opens inside the main window, as its caller opens it.</summary>
Public Class FormsTests

    ' Form1 is the launcher, frmLogin is shown by nothing, and the two pick lists open through their functions.
    Private Shared Function Screens(ByVal part As [Assembly]) As IEnumerable(Of Type)
        Return part.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso Not {"Form1", "frmLogin", "frmListado", "frmListaAO"}.Contains(t.Name))
    End Function

    <Fact>
    Public Sub EveryLibraryAndSchoolScreenOpens()
        ResetData()
        Dim main = StartMain()
        Dim failed As New List(Of String)
        Try
            For Each t In Screens(GetType(dormevan.Library.frmMantEst).Assembly).Concat(Screens(GetType(dormevan.School.frmTabla).Assembly))
                Try
                    Dim args As Object() = Nothing
                    If t.Name = "frmTabla" OrElse t.Name = "frmNotas" Then args = {True}
                    If t.Name = "frmHTML" Then args = {"<html><body>prueba</body></html>"}
                    Dim f = CType(t.InvokeMember("", BindingFlags.CreateInstance Or BindingFlags.OptionalParamBinding, Nothing, Nothing, args), Form)
                    If Not f.Modal Then f.MdiParent = main
                    f.Show()
                    Pump(100)
                    f.Close()
                    f.Dispose()
                Catch ex As Exception
                    failed.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
                End Try
            Next
            Assert.Null(dormevan.Library.modFunction.SelectAspect())
            dormevan.Library.modFunction.SelectPrinter()
            Assert.Empty(failed)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub LauncherStartsTheProgramBesideItAndEnds()
        Dim launcher = Process.Start(New ProcessStartInfo("mono", "dormevan.School.exe") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
        Assert.True(launcher.WaitForExit(60000), "Form1 ends once it has started the program")
        Dim started = IO.Directory.GetDirectories("/proc").Where(Function(d) IO.Path.GetFileName(d).All(AddressOf Char.IsDigit)) _
            .Where(Function(d) IO.File.Exists(d & "/cmdline") AndAlso IO.File.ReadAllText(d & "/cmdline").Contains("dormevan.LM.exe")) _
            .Select(Function(d) Process.GetProcessById(CInt(IO.Path.GetFileName(d)))).ToList()
        Assert.NotEmpty(started)
        started.ForEach(Sub(p) p.Kill())
    End Sub

End Class
