' Hosts a Microsoft Word application inside this Windows Forms control: Word is driven through
' late-bound COM, and Win32 calls find Word's top-level window and reparent it into the control.
' The Word application, its window handle and the event-suppression flag are Shared, so every
' instance of the control drives one Word process, while each instance keeps its own document
' reference. A caller loads content with OpenDocument or NewDocument, optionally after
' PreActivate. Either one creates Word if needed, embeds its window, adds a document and runs
' Config to show and size it, and the parent form must already be shown. Editing, bookmark,
' replace, print, save and XML export calls then act on that document or on Word's current
' selection, and CloseControl quits Word and resets the shared state.
Option Compare Text
Option Strict Off

Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Microsoft.Win32


Partial Public Class dormevanWordControl

#Region "Menu Consts"
    Private Const MF_BYPOSITION As Int32 = 400
    Private Const MF_REMOVE As Int32 = 1000
#End Region

#Region "SetWindowPos Const"
    Private Const SWP_DRAWFRAME As Int32 = 20
    Private Const SWP_NOMOVE As Int32 = 2
    Private Const SWP_NOSIZE As Int32 = 1
    Private Const SWP_NOZORDER As Int32 = 4
#End Region

#Region "Declarations"
    Declare Function FindWindow Lib "user32.dll" _
             (ByVal strclassName As String, ByVal strWindowName As String) As Integer

    Declare Function SetParent Lib "user32.dll" _
            (ByVal hWndChild As Int32, ByVal hWndNewParent As Int32) As Int32

    Declare Function SetWindowPos Lib "user32.dll" _
            (ByVal hWnd As Int32, ByVal hWndInsertAfter As Int32, _
            ByVal X As Int32, ByVal Y As Int32, _
            ByVal cx As Int32, ByVal cy As Int32, ByVal uFlags As Int32) As Boolean

    Declare Function MoveWindow Lib "user32.dll" _
            (ByVal hWnd As Int32, ByVal X As Int32, ByVal Y As Int32, _
            ByVal nWidth As Int32, ByVal nHeight As Int32, _
            ByVal bRepaint As Boolean) As Boolean

    Declare Function DrawMenuBar Lib "user32.dll" _
            (ByVal hWnd As Int32) As Int32

    Declare Function GetMenuItemCount Lib "user32.dll" _
            (ByVal hMenu As Int32) As Integer

    Declare Function GetSystemMenu Lib "user32.dll" _
            (ByVal hWnd As Int32, ByVal bRevert As Boolean) As Integer

    Declare Function RemoveMenu Lib "user32.dll" _
            (ByVal hMenu As Int32, ByVal nPosition As Int32, _
             ByVal wFlags As Int32) As Int32
#End Region

#Region " Wrapper Instance Values "

    ''' <summary>
    ''' Word's view-type value that Config assigns to the active pane.
    ''' </summary>
    Const wdPrintView As Integer = 3
    Dim document As Object
    Shared wd As Object

#End Region

#Region " Word Automation Section "

    Private Const wdReplaceAll As Int16 = 2
    Private Const wdFindContinue As Int16 = 1

    ''' <summary>
    ''' Handle of the embedded Word window, shared by all instances; zero means it has not been
    ''' found yet, and CloseControl sets it back to zero.
    ''' </summary>
    Private Shared wordWnd As Int32 = 0
    Private Shared filename As String = Nothing
    ''' <summary>
    ''' While True, OnClose lets Word close and OnNewDoc leaves new documents open; the loading and
    ''' closing paths set it around their own Word calls.
    ''' </summary>
    Private Shared deactivateevents As Boolean = False
    Private DocFilePath As String


#Region " Word Events Handlers Code "

#Region " Events Handlers "

    Private Sub Config()

        Try
            wd.ActiveWindow.ActivePane.View.Type = wdPrintView
        Catch
        End Try
        ' This count is read outside any Try, so it throws if Word has no active window.
        Dim ncommandbars As Int32 = wd.ActiveWindow.Application.CommandBars.Count

        Dim i As Integer = 1
        Try
            wd.Visible = True
            wd.Activate()

            ' The flags combine to &H17; the sizing that fits Word to the control comes from the
            ' OnResize call that follows.
            SetWindowPos(wordWnd, Me.Handle.ToInt32, 0, 0, Me.Bounds.Width, Me.Bounds.Height, &H4 Or &H1 Or &H10 Or &H2)
            OnResize()
        Catch
            MessageBox.Show("Error: do not load the document into the control until the parent window is shown!")
        End Try

        ' This sits outside the Try, so a failure here reaches the caller of OpenDocument or
        ' NewDocument.
        document.ActiveWindow.Application.CommandBars("Menu Bar").Enabled = True

    End Sub


    ''' <summary>
    ''' Locks the user out of editing commands by disabling the bars named "Standard" and "Menu
    ''' Bar", then switches Word to print preview. Option Compare Text makes the name match
    ''' case-insensitive. RestoreCommandBars or RestoreWord undoes the bar changes.
    ''' </summary>
    Private Sub IsReadOnly()

        Try
            Dim ncommandbars As Int32 = wd.ActiveWindow.Application.CommandBars.Count
            Dim i As Integer = 1
            While i <= ncommandbars
                Try
                    Dim commandbar As Object = wd.ActiveWindow.Application.CommandBars(i)
                    Dim sName As String = commandbar.Name
                    If sName = "Standard" OrElse sName = "Menu Bar" Then
                        wd.ActiveWindow.Application.CommandBars(i).Enabled = False
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.ToString())
                End Try
                ' Advances i by one; only the side effect of Increment matters and the Min result
                ' is discarded.
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While
            ' Preview mode
            wd.PrintPreview = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close Word attempts unless deactivateevents is set, so the embedded document
    ''' stays loaded until this control closes it.
    ''' </summary>
    Private Sub OnClose(ByVal doc As Object, ByRef cancel As Boolean)
        ' This event is fired when
        ' the Word application controlled by an
        ' instance of this class is closing.
        If Not (deactivateevents) Then
            cancel = True
        End If

    End Sub

    Private Sub OnOpenDoc(ByVal doc As Object)
        OnNewDoc(doc)
    End Sub

    ''' <summary>
    ''' Closes any document Word opens or creates on its own. deactivateevents is raised during the
    ''' Close so that this handler and OnClose let the close go through, and lowered again
    ''' afterwards.
    ''' </summary>
    Private Sub OnNewDoc(ByVal doc As Object)
        If Not (deactivateevents) Then
            deactivateevents = True

            Dim oMissing As Object = Nothing
            doc.Close(oMissing, oMissing, oMissing)

            deactivateevents = False
        End If
    End Sub

    Private Sub OnQuit()
        ' This event is raised when
        ' an instance of this class is closing.
    End Sub

#End Region

    ''' <summary>
    ''' Stretches the Word frame past the control so its side borders are clipped. For example, with
    ''' a 3D border width of 2, x becomes -4 and the width becomes the control width plus 8, giving
    ''' 4 hidden pixels on each side. The top edge is pushed down by the border height.
    ''' </summary>
    Private Sub OnResize()
        Dim iBorder As Integer = SystemInformation.Border3DSize.Width
        Dim iCaption As Integer = SystemInformation.Border3DSize.Height
        Dim iCaptionHeight As Integer = SystemInformation.CaptionHeight
        Dim iToolCaptionHeight As Integer = SystemInformation.ToolWindowCaptionHeight


        ' Redraw on our client area
        MoveWindow(wordWnd, -2 * iBorder, iCaption, Me.Bounds.Width + 4 * iBorder, Me.Bounds.Height, True)


    End Sub

    Private Sub OnResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.OnResize()

    End Sub

    ''' <summary>
    ''' Because o is passed ByVal, setting it to Nothing clears only the local copy, so callers
    ''' clear their own reference as CloseControl does for wd.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

#End Region

#Region " Wrapper Methods "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Starts Word ahead of time so a later OpenDocument or NewDocument reuses the shared instance
    ''' instead of creating it.
    ''' </summary>
    Public Sub PreActivate()
        If wd Is Nothing Then
            wd = CreateObject("Word.Application")
        End If
    End Sub

    ''' <summary>
    ''' Closes the document and quits Word without saving (SaveChanges False), then clears the
    ''' shared state so the next load starts a fresh Word process and searches for its window again.
    ''' If any step throws, the remaining steps are skipped and the message is kept only in a local
    ''' variable.
    ''' </summary>
    Public Sub CloseControl()
        Try
            deactivateevents = True

            Dim oMissing As Object = Nothing
            Dim oFalse As Object = False
            document.Close(oMissing, oMissing, oMissing)
            wd.Quit(oFalse, oMissing, oMissing)
            ReleaseObject(wd)
            wd = Nothing
            wordWnd = 0
            deactivateevents = False
        Catch ex As Exception
            Dim sError = ex.Message
        End Try
    End Sub

    Public Sub OpenDocument(ByVal t_filename As String)
        OpenDocument(t_filename, False)
    End Sub

    ''' <summary>
    ''' Loads a file into the embedded Word. If Word's window cannot be found, nothing is loaded and
    ''' no error is raised. Failures while adding the document reset deactivateevents and are
    ''' rethrown to the caller.
    ''' </summary>
    Public Sub OpenDocument(ByVal t_filename As String, ByVal bReadOnly As Boolean)
        If Not (document Is Nothing) Then
            CloseDocument()
        End If
        Me.DocFilePath = t_filename 'before change filename-my modificaiton
        deactivateevents = True

        filename = t_filename

        If wd Is Nothing Then
            wd = CreateObject("Word.Application")
        End If

        'disable Personalization
        Try
            wd.CommandBars.AdaptiveMenus = False
        Catch
        End Try

        ' Close already opened document
        If Not (document Is Nothing) Then
            Try
                Dim oMissing As Object = Nothing
                wd.Documents.Close(oMissing, oMissing, oMissing)

            Catch
                ' most of the time a null exception!
            End Try
        End If

        If wordWnd = 0 Then
            ' The class name is Word's main window class; the handle is cached in the shared
            ' field, so the search happens once per Word instance.
            wordWnd = FindWindow("Opusapp", Nothing)
        End If

        If Not (wordWnd = 0) Then
            ' Reparents Word's top-level window into this control, which is why the control's
            ' handle must exist before loading.
            SetParent(wordWnd, Me.Handle.ToInt32)

            Dim docExists As Object
            Dim confirmConversions As Object
            Dim [readOnly] As Object
            Dim addToRecentFiles As Object

            docExists = False
            confirmConversions = 0
            [readOnly] = True
            addToRecentFiles = Missing.Value

            Try
                If wd Is Nothing Then
                    Throw New WordInstanceException()
                End If

                If wd.Documents Is Nothing Then
                    Throw New DocumentInstanceException()
                End If

                If Not (wd Is Nothing) Then
                    If Not (wd.Documents Is Nothing) Then
                        ' Word's Documents.Add takes these values positionally as Template,
                        ' NewTemplate, DocumentType and Visible, whatever the variable names say.
                        ' So the file serves as the template for a new, visible blank-type
                        ' document, and the file on disk is not opened for editing.
                        document = wd.Documents.Add(filename, docExists, confirmConversions, [readOnly])

                    End If
                End If

                If document Is Nothing Then
                    Throw New ValidDocumentException()
                End If

            Catch
                deactivateevents = False
                Throw
            End Try

            ' Config runs only after the document exists, because it reads the active window of
            ' Word.
            Config()
            If bReadOnly Then
                IsReadOnly()
            End If
            Me.Parent.Focus()
        End If
        deactivateevents = False

    End Sub

    Public Sub NewDocument()

        CloseDocument()
        deactivateevents = True

        If wd Is Nothing Then
            wd = CreateObject("Word.Application")
        End If

        'disable Personalization
        Try
            wd.CommandBars.AdaptiveMenus = False
        Catch
        End Try

        ' Close already opened document
        If Not (document Is Nothing) Then
            Try
                Dim oMissing As Object = Nothing
                wd.Documents.Close(oMissing, oMissing, oMissing)

            Catch
                ' most of the time a null exception!
            End Try
        End If

        If wordWnd = 0 Then
            wordWnd = FindWindow("Opusapp", Nothing)
        End If

        If Not (wordWnd = 0) Then
            SetParent(wordWnd, Me.Handle.ToInt32)

            Dim docNew As Object
            Dim docType As Object
            Dim newTemplate As Object
            Dim oVisible As Object
            Dim addToRecentFiles As Object

            docNew = False
            docType = 0
            newTemplate = False
            oVisible = True
            addToRecentFiles = Missing.Value

            Try
                If wd Is Nothing Then
                    Throw New WordInstanceException()
                End If

                If wd.Documents Is Nothing Then
                    Throw New DocumentInstanceException()
                End If

                If Not (wd Is Nothing) Then
                    If Not (wd.Documents Is Nothing) Then
                        ' Adds a blank document from Word's default template; the 0 is the
                        ' document type and oVisible shows it.
                        document = wd.Documents.Add(Missing.Value, Missing.Value, docType, oVisible)

                    End If
                End If

                If document Is Nothing Then
                    Throw New ValidDocumentException()
                End If

            Catch
                deactivateevents = False
                Throw
            End Try

            Config()
            Me.Parent.Focus()
        End If
        deactivateevents = False
    End Sub

    ''' <summary>
    ''' Re-enables every command bar in Word, including any that IsReadOnly disabled; errors on
    ''' individual bars are ignored.
    ''' </summary>
    Public Sub RestoreWord()

        ' Show word menu
        Try
            Dim ncommandbars As Int32 = wd.ActiveWindow.Application.CommandBars.Count

            Dim i As Integer = 1
            While i <= ncommandbars
                Try
                    wd.ActiveWindow.Application.CommandBars(i).Enabled = True
                Catch
                End Try
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Re-enables only controls 1 and 2 of the "Standard" bar, together with the whole "Menu Bar".
    ''' Any error on a bar, such as a Standard bar with fewer than two controls, is shown in a
    ''' message box and the loop moves on to the next bar.
    ''' </summary>
    Public Sub RestoreCommandBars()

        ' Restore Command bars
        Try
            Dim ncommandbars As Int32 = wd.ActiveWindow.Application.CommandBars.Count

            Dim i As Integer = 1

            Dim sName As String
            Dim nControls As Integer

            While i <= ncommandbars

                Try
                    Dim commandbar As Object = wd.ActiveWindow.Application.CommandBars(i)

                    sName = commandbar.Name
                    If sName = "Standard" Then

                        nControls = wd.ActiveWindow.Application.CommandBars(i).Controls.Count
                        Dim nIndex2 As Integer = 1
                        While nIndex2 <= 2
                            wd.ActiveWindow.Application.CommandBars(i).Controls(nIndex2).Enabled = True

                            System.Math.Min(System.Threading.Interlocked.Increment(nIndex2), nIndex2 - 1)
                        End While
                    End If

                    If sName = "Menu Bar" Then
                        wd.ActiveWindow.Application.CommandBars(i).Enabled = True
                    End If

                    sName = ""
                Catch ex As Exception
                    MessageBox.Show(ex.ToString())
                End Try
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Exports the document through a temporary XML file. It saves a .doc and an .xml copy under
    ''' the startup folder, closes the document and reopens the .doc through OpenDocument in
    ''' editable mode, then loads and deletes the .xml. The .doc copy is left on disk. Any error is
    ''' shown and Nothing is returned.
    ''' </summary>
    Public Function SaveAsXML() As XmlDocument

        Dim doc As New XmlDocument()
        Dim sFileName As String
        Try
            Visible = False

            ' The base name is the startup path plus DocumentName plus the current millisecond,
            ' for example "XMLWordFile_457".
            sFileName = Application.StartupPath & "\" & _DocumentName & Now.Millisecond.ToString.Trim

            document.SaveAs(sFileName & ".doc")
            ' The second SaveAs passes 11 (wdFormatXML) as Word's FileFormat argument.
            document.SaveAs(sFileName & ".xml", eFileFormat.wdFormatXML)

            document.Close()
            OpenDocument(sFileName & ".doc")
            ' With no resolver set, Load does not fetch external resources referenced by the XML.
            doc.XmlResolver = Nothing
            doc.Load(sFileName & ".xml")
            If File.Exists(sFileName & ".xml") Then File.Delete(sFileName & ".xml")
            Return doc
        Catch ex As Exception
            MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function


    Public Sub DeleteFile(ByVal sFileName As String)
        Try
            If System.IO.File.Exists(sFileName) Then
                System.IO.File.Delete(sFileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Deleting: " & sFileName & vbLf & vbLf & ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private _DocumentName As String = "XMLWordFile_"
    ''' <summary>
    ''' Types BookMarkText at every bookmark whose name matches BookMarkName after trimming and
    ''' lowering both sides. With no document the count stays 0 and nothing is written, and errors
    ''' are swallowed. Bookmarks are looked up by their 1-based index, counted once before the loop.
    ''' </summary>
    Public Sub WriteToBookMark(ByVal BookMarkName As String, ByVal BookMarkText As String)
        Dim BookMarkCount As Integer

        Try
            'this finds out how many bookmarks are in the document
            If Not (document Is Nothing) Then
                BookMarkCount = document.Bookmarks.Count
            End If
            'writes the text from above variable in all of the bookmarks in the document
            Dim i As Integer = 1
            i = 1
            While i <= BookMarkCount
                Dim BookMark As Object = i
                Dim sText As String = BookMarkName.ToLower.Trim
                If sText = document.Bookmarks.Item(BookMark).Name.ToLower.Trim Then
                    document.Bookmarks.Item(BookMark).Select()
                    ' TypeText replaces the selected bookmark range with the new text.
                    wd.Selection.TypeText(BookMarkText)
                End If
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While

        Catch ex As Exception
            Dim sError As String = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Replaces every case-insensitive occurrence of OldText with NewText across the whole
    ''' document. Wrap continue lets the search run past the end and back to the start of the
    ''' selection, and formatting is cleared first so earlier find settings do not narrow the match.
    ''' </summary>
    Public Sub Replace(ByVal OldText As String, ByVal NewText As String)

        If Not (document Is Nothing) Then

            ' Clear search and replace
            wd.Selection.Find.ClearFormatting()
            wd.Selection.Find.Replacement.ClearFormatting()

            With wd.Selection.Find
                .Text = OldText
                .Replacement.Text = NewText
                .Forward = True
                .Wrap = wdFindContinue
                .Format = False
                .MatchCase = False
                .MatchWholeWord = False
                .MatchWildcards = False
                .MatchSoundsLike = False
                .MatchAllWordForms = False
            End With

            ' this would replace all rather than stop after first replacement
            wd.Selection.Find.Execute(Replace:=wdReplaceAll)
        End If
    End Sub

    Public Sub WriteText(ByVal Text As String)
        If Not (document Is Nothing) Then
            wd.Selection.TypeText(Text)
        End If
    End Sub

    Public Sub WriteBlankLine()
        If Not (document Is Nothing) Then
            wd.Selection.TypeParagraph()
        End If
    End Sub

    Public Sub Print(ByVal Copies As Integer)
        If Not (document Is Nothing) Then
            ' Prints Word's active document, which is the embedded document because this control
            ' keeps only one open.
            wd.PrintOut(Copies:=Copies)
        End If
    End Sub

    ''' <summary>
    ''' document is cleared only if Close succeeds. A failed close is swallowed and leaves the
    ''' reference set, which OpenDocument and NewDocument then handle by closing all of Word's
    ''' documents.
    ''' </summary>
    Public Sub CloseDocument()
        Try
            If Not (document Is Nothing) Then
                document.Close()
                document = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Values passed straight to Word's SaveAs as its FileFormat argument.
    ''' </summary>
    Public Enum eFileFormat As Integer
        wdFormatDocument = 0
        wdFormatXML = 11
    End Enum

    Public Sub SaveDocument(ByVal sFileName As String, ByVal Format As eFileFormat)
        Try
            document.SaveAs(sFileName, Format)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Major Office version numbers, as read by GetOfficeVersion.
    ''' </summary>
    Public Enum eOfficeVersion As Integer
        Office_2007 = 12
        Office_2003 = 11
        Office_XP = 10
        Office_97 = 9
    End Enum

    Public ReadOnly Property OfficeVersion() As eOfficeVersion
        Get
            Return GetOfficeVersion()
        End Get
    End Property

    Public ReadOnly Property DocumentWords() As Integer
        Get
            If Not (document Is Nothing) Then
                Return document.Words.Count
            End If
            ' Returning Nothing from an Integer property yields 0 when no document is loaded.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when no document is loaded.
    ''' </summary>
    Public ReadOnly Property DocumentComents() As Integer
        Get
            If Not (document Is Nothing) Then
                Return document.Comments.Count
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DocumentWordName() As String
        Get
            If Not (document Is Nothing) Then
                Return document.Name
            End If

            Return ""
        End Get
    End Property

    Public ReadOnly Property DocumentSaved() As Boolean
        Get
            ' Reports True when no document is loaded, so callers see nothing unsaved.
            If document Is Nothing Then
                Return True
            Else
                Return document.Saved
            End If
        End Get
    End Property

    Public ReadOnly Property DocumentUsername() As String
        Get
            If Not (document Is Nothing) Then
                ' Comes from the Word application's user name setting, not from the document.
                Return wd.UserName
            End If

            Return ""
        End Get
    End Property

    Public Property DocumentName() As String
        Get
            Return _DocumentName
        End Get
        Set(ByVal myValue As String)
            _DocumentName = myValue
        End Set
    End Property

    ''' <summary>
    ''' Reads the default value of Excel.Application\CurVer under HKEY_CLASSES_ROOT and keeps the
    ''' trailing number. For example, "Excel.Application.11" becomes "11" and then 11, which is
    ''' Office_2003. The result is Excel's registered version, not Word's.
    ''' </summary>
    Private Function GetOfficeVersion() As eOfficeVersion
        ' Note: this doesn't always work!
        Dim rk As RegistryKey
        rk = Registry.ClassesRoot.OpenSubKey("Excel.Application\CurVer", False)
        Dim version As String = rk.GetValue("", 0.0).ToString
        rk.Close()
        version = version.Replace("Excel.Application.", "")
        Return CInt(version)
    End Function
#End Region

#End Region

End Class
