Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts the program's main window the way My.Application does (its My.Forms.MDITS2 instance),
''' on a fresh copy of the shipped data in the folder the program reads (Application.StartupPath),
''' and answers the modal windows it opens (message boxes, dialogs) as each test says.
''' </summary>
Public Module AppHarness

    ''' <summary>Answers for the next modal windows, in order; each returns True once it has answered.</summary>
    Public ReadOnly Answers As New Queue(Of Func(Of Form, Boolean))
    ''' <summary>Caption and text of every modal window seen.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents Watch As New Timer With {.Interval = 150}
    Private ReadOnly Shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "shipped")

    Public Function DataPath(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    Public Function LoadXml(ByVal name As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(DataPath(name))
        Return doc
    End Function

    ''' <summary>Puts the shipped data files beside the program, and edits DATA.xml/SCHOOL.xml if asked.</summary>
    Public Sub ResetData(Optional ByVal extraData As String = "", Optional ByVal extraSchool As String = "")
        Watch.Start()
        For Each f As String In Directory.GetFiles(Shipped)
            File.Copy(f, DataPath(Path.GetFileName(f)), True)
        Next
        For Each f As String In {"TSAtmp.dormevan", "Ver_Anual.xml"}
            If File.Exists(DataPath(f)) Then File.Delete(DataPath(f))
        Next
        AppendTo("DATA.xml", extraData)
        AppendTo("SCHOOL.xml", extraSchool)
    End Sub

    ''' <summary>Adds elements given as "SECTION|xml" pairs separated by "||" to a section of a data file.</summary>
    Private Sub AppendTo(ByVal file As String, ByVal extra As String)
        If extra = "" Then Return
        Dim doc = LoadXml(file)
        For Each part As String In extra.Split(New String() {"||"}, StringSplitOptions.RemoveEmptyEntries)
            Dim bits = part.Split("|"c)
            Dim frag = doc.CreateDocumentFragment()
            frag.InnerXml = bits(1)
            doc.DocumentElement.SelectSingleNode(bits(0)).AppendChild(frag)
        Next
        doc.Save(DataPath(file))
    End Sub

    ''' <summary>The main window as OnCreateMainForm makes it, shown.</summary>
    Public Function StartMain() As dormevan.LM.MDITS2
        Seen.Clear()
        Answers.Clear()
        Watch.Start()
        Dim lm As [Assembly] = GetType(dormevan.LM.MDITS2).Assembly
        Dim forms = lm.GetType("dormevan.LM.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
        Dim main = CType(forms.GetType().GetProperty("MDITS2").GetValue(forms, Nothing), dormevan.LM.MDITS2)
        main.Show()
        Pump()
        Return main
    End Function

    Public Sub CloseMain(ByVal main As Form)
        Answers.Clear()
        If Not main.IsDisposed Then main.Dispose()
        Pump()
        Watch.Stop()
    End Sub

    Public Sub Pump(Optional ByVal millis As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(millis)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>The open child of the main window of the given type.</summary>
    Public Function Child(Of T As Form)(ByVal main As Form) As T
        Return main.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>A field or WithEvents member of a form, Friend ones included (menu items, the navigator).</summary>
    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Const flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase
        Dim p = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Clicks a menu item of the main window by its name.</summary>
    Public Sub ClickMenu(ByVal main As Form, ByVal name As String)
        Member(Of MenuItem)(main, name).PerformClick()
        Pump()
    End Sub

    ''' <summary>A control of a form or control, by name.</summary>
    Public Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>An answer that presses the button of a modal window whose text starts with the given one.</summary>
    Public Function Press(ByVal button As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim b = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(c) c.Text.Replace("&", "").StartsWith(button, StringComparison.OrdinalIgnoreCase))
                   If b Is Nothing Then Return False
                   b.PerformClick()
                   Return True
               End Function
    End Function

    Private Iterator Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In AllControls(x)
                Yield y
            Next
        Next
    End Function

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            If Not Seen.Contains(f.GetHashCode() & "") Then
                Seen.Add(f.GetHashCode() & "")
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(f.Text & ": " & If(text Is Nothing, String.Join(" ", AllControls(f).OfType(Of Label)().Select(Function(c) c.Text)), CStr(text.GetValue(f))))
            End If
            If Answers.Count > 0 Then
                If Answers.Peek()(f) Then Answers.Dequeue()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                ' A message nobody expected: take its first button (OK or Yes) so the run goes on.
                Dim b = AllControls(f).OfType(Of Button)().FirstOrDefault()
                If b IsNot Nothing Then b.PerformClick()
            Else
                f.Close() ' any other window nobody expected is cancelled
            End If
        Next
    End Sub

End Module
