Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices

Imports System.Net.Mail
Imports melteLix


Partial Public Module modFunction


#Region "Archivos"

    Public Function WriteFile(ByVal FullPath As String, ByVal strData As String) As Boolean
        Dim bAns As Boolean = False

        Try
            Dim objReader As New IO.StreamWriter(FullPath)

            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

        Return bAns
    End Function

#End Region

#Region "Manejo Eventos"

    Public Sub AddSoundEvent(ByVal myForm As System.Windows.Forms.Form)
        Try
            Dim myControl As Control

            For Each myControl In myForm.Controls
                AddSoundEvent(myControl)
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub AddSoundEvent(ByVal Ctrl As Control)

        Try
            If (Ctrl.GetType().BaseType.Name.ToLower Like "*button*") Then
                AddHandler Ctrl.MouseEnter, AddressOf PlaySound
            End If

            If (Ctrl.GetType().BaseType.Name.ToLower Like "*navicontrol*") Then
                AddHandler Ctrl.MouseEnter, AddressOf PlaySound
                AddHandler Ctrl.Click, AddressOf PlaySound2
            End If

            Dim c As Control
            For Each c In Ctrl.Controls
                AddSoundEvent(c)
            Next

        Catch ex As Exception

        End Try

    End Sub

    Public Sub PlaySound()
        If Not bPlaySound Then Exit Sub

        Try
            If sSoundFile = Nothing Then
                sSoundFile = Path.GetTempFileName : File.Delete(sSoundFile) : sSoundFile &= ".wav"

                SaveToDisk("sound3.wav", sSoundFile)

                SPlayer = New System.Media.SoundPlayer(sSoundFile)
                SPlayer.Load()
            End If

            SPlayer.Play()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub PlaySound2()
        If Not bPlaySound Then Exit Sub

        Try
            If sSoundFile2 = Nothing Then
                sSoundFile2 = Path.GetTempFileName : File.Delete(sSoundFile2) : sSoundFile2 &= ".wav"

                SaveToDisk("sound2.wav", sSoundFile2)

                SPlayer2 = New System.Media.SoundPlayer(sSoundFile2)
                SPlayer2.Load()
            End If

            SPlayer2.Play()

        Catch ex As Exception

        End Try

    End Sub

    Public Sub TouchFull(ByVal myForm As System.Windows.Forms.Form)
        Try
            If Not bTouchScreen Then Exit Sub
            If Not myForm.TopMost Then
                myForm.WindowState = FormWindowState.Maximized
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub TouchAjust(ByVal myForm As System.Windows.Forms.Form)
        Try
            If Not bTouchScreen Then Exit Sub

            Dim myControl As Control

            For Each myControl In myForm.Controls
                TouchAjust(myControl)
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TouchAjust(ByVal Ctrl As Control)

        Try
            If (Ctrl.GetType().BaseType.Name.ToLower Like "*listview*") Then
                Ctrl.Font = New Drawing.Font(Ctrl.Font.FontFamily, nTouchFontSize + 2)
            End If

            If (Ctrl.GetType().BaseType.Name.ToLower Like "*numericupdown*") Then
                Ctrl.Font = New Drawing.Font(Ctrl.Font.FontFamily, nTouchFontSize)
            End If

            If (Ctrl.GetType().BaseType.Name.ToLower Like "*datetimepicker*") Then
                Ctrl.Font = New Drawing.Font(Ctrl.Font.FontFamily, nTouchFontSize)
            End If

            If (Ctrl.GetType().BaseType.Name.ToLower Like "*textbox*") Then
                Ctrl.Font = New Drawing.Font(Ctrl.Font.FontFamily, nTouchFontSize)
            End If

            Dim c As Control
            For Each c In Ctrl.Controls
                TouchAjust(c)
            Next

        Catch ex As Exception

        End Try

    End Sub

    Public Sub SaveToDisk(ByVal resourceName As String, ByVal fileName As String)
        Dim asm As Assembly = Assembly.GetExecutingAssembly()

        Dim sList() As String = asm.GetManifestResourceNames()
        Dim sName As String

        For Each sName In sList
            If sName.ToLower.IndexOf(resourceName.ToLower) <> -1 Then

                Using resourceStream As Stream = asm.GetManifestResourceStream(sName)
                    If resourceStream IsNot Nothing Then

                        Using reader As New BinaryReader(resourceStream)
                            Dim buffer As Byte() = reader.ReadBytes(CInt(resourceStream.Length))
                            If File.Exists(fileName) Then
                                File.Delete(fileName)
                            End If
                            Using stream As New FileStream(fileName, FileMode.Create)
                                Using writer As New BinaryWriter(stream)
                                    writer.Write(buffer)
                                End Using
                            End Using
                        End Using

                    End If
                End Using

                Exit For
            End If

        Next

    End Sub

#End Region

#Region "Registro de Windows"

    Public Function ReadRegistry(ByVal Key As String) As String
        Try
            Return GetSetting(sApp, sSection, Key, "")

        Catch ex As System.Exception

            Return Nothing
        End Try

    End Function

    Public Sub WriteRegistry(ByVal Key As String, ByVal Value As String)

        SaveSetting(sApp, sSection, Key, Value)

    End Sub

#End Region

#Region "Reportes"

    Public Sub HTML_Listview(ByVal LView As dormevanListView, ByVal Title As String)
        Try
            Dim objReport As New dormevanTableReport
            Dim strFilePath As String = objReport.CreateReport(Title, LView)

            If strFilePath <> Nothing Then

                ShowHtml(strFilePath)

            End If

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub ShowHtml(ByVal Url As String)
        Try
            Dim myHtml As New frmHTML(Url)

            myHtml.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Funciones Varias"

    Public Enum ExcelColor
        Black = 1
        DarkBlue = 11
        Red = 3
        DarkGreen = 51
    End Enum

    <StructLayout(LayoutKind.Sequential)> _
Public Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    Public Enum eImage
        iAdd2 = 0
        iCancel2 = 1
        iClose = 2
        iDel2 = 3
        iModify2 = 4
        iSave3 = 5
        iAsign = 6
        iCalif = 7
        iRefresh2 = 8
        iPrint = 9
        iBuscar = 10
        iProcess2 = 11
        iPreview = 12
        iTable = 13
        iProgram = 14
        iPeople2 = 15
        iMails = 17
        iFolder = 16
        iFolder2 = 18
        iCheck = 19
        iProcess = 20
        iSave2 = 21
        iAA2 = 22
        iRightArrow = 23
        iLeftArrow = 24
        iBuscar2 = 25
        iCancel = 26
        iAA = 27
        iSave = 28
        iDel = 29
        iAdd = 30
        iModify = 31
        iRefresh = 32
        iPeople = 33
        iTextSheet = 34
        iImport = 35
        iBrowser2 = 36
        iExcel2 = 37
        iWord2 = 38
        iBrowser = 39
        iExcel = 40
        iWord = 41
        ' Names the screens of LM and School use, each on the picture of the same role.
        asignar = iAsign : Automatic = iProcess : borrar = iDel : aceptar = iCheck : Modificar = iModify
        cancelar = iCancel : cerrar = iClose : calificar = iCalif : imprimir = iPrint : tabla = iTable
        seguimiento = iPeople : AdjuntarArchivos = iFolder : AgregarArchivos = iFolder2 : Hide = iRightArrow
        Add = iAdd : Remove = iDel : Close = iClose : Print = iPrint : TextAdds = iTextSheet : AddMonth = iProcess
        Entregar = iMails : Visit = iProcess2 : Refresh = iRefresh : [Exit] = iClose : Estados = iCheck
        right = iRightArrow : cancel = iCancel : NextBlue = iRightArrow : BackBlue = iLeftArrow : PrintBlue = iPrint
        View = iPreview : CalendarBlue = iProgram : dDelete = iDel : dClose = iClose : dPrint = iPrint
        Guardar = iSave : Salir = iClose : Delete = iDel : Edit = iModify : NuevoMes = iProcess : Abrir = iFolder
    End Enum

    Public Enum eTipoOffice
        etoEspanol = 1
        etoIngles = 2
    End Enum

    Public Enum eWaitType
        eClock = 1
        ePrint = 2
        eIni = 3
        ' Names the screens of LM and School use: the start information, printing slips, progress.
        ewInformation = eIni : ShowInfo = eIni : Assigments = ePrint : Progress = eClock : dProgram = eClock
    End Enum

    Public Sub ReleaseMemmory()
        Try
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Module
#Region "CLASES DIVERSAS"

Public Module MoveControl
    'Mover Controles

    Private DX As Integer, DY As Integer

    Public Sub AsignarEventos(ByVal myControl As Windows.Forms.Control, Optional ByVal bAllInnerControls As Boolean = False)

        RemoveHandler myControl.MouseDown, AddressOf Control_MouseDown
        RemoveHandler myControl.MouseMove, AddressOf Control_MouseMove
        AddHandler myControl.MouseDown, AddressOf Control_MouseDown
        AddHandler myControl.MouseMove, AddressOf Control_MouseMove

        If bAllInnerControls Then

            For Each mySubControl As Windows.Forms.Control In myControl.Controls

                AddHandler mySubControl.MouseDown, AddressOf Control_MouseDown
                AddHandler mySubControl.MouseMove, AddressOf Control_MouseMove

                AsignarEventos(mySubControl)

            Next
        End If

    End Sub


    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        DX = e.X
        DY = e.Y

        If e.Button <> MouseButtons.Right Then
            CType(sender, Windows.Forms.Control).BringToFront()
        End If

    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            CType(sender, Windows.Forms.Control).Left = e.X + CType(sender, Windows.Forms.Control).Left - DX
            CType(sender, Windows.Forms.Control).Top = e.Y + CType(sender, Windows.Forms.Control).Top - DY
        End If

    End Sub

    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cX As Integer, ByVal cY As Integer, ByVal wFlags As Integer) As Integer
    Private Const GWL_STYLE = (-16)
    Private Const WS_THICKFRAME = &H40000
    Private Const SWP_DRAWFRAME = &H20
    Private Const SWP_NOMOVE = &H2
    Private Const SWP_NOSIZE = &H1
    Private Const SWP_NOZORDER = &H4

End Module

#End Region
Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dormevan.Library.Resources", GetType(Resources).Assembly())
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
