Option Compare Text
Imports System.ComponentModel

''' <summary>
''' A RichTextBox under a dormevanToolbar. Each Show* property shows or hides one toolbar button,
''' and each button works on the selection of the RichTextBox. TextChanged is raised whenever the
''' RichTextBox's text changes.
''' </summary>
Public Class dormevanRichTextBoxEdit
    Inherits System.Windows.Forms.UserControl

#Region " Declarations "
    Private Const RTF_FILTER As String = "Texto enriquecido (*.rtf)|*.rtf"
    Private WithEvents rtb As New RichTextBox
    Private WithEvents tb As New dormevanToolbar
    ''' <summary>
    ''' The toolbar buttons by key; the key is also the button's Tag and the name after "Show".
    ''' </summary>
    Private mButtons As New Dictionary(Of String, ToolBarButton)
    Private _ShowToolBar As Boolean = True
    Private _ShowToolBarText As Boolean = False
    Private _StampAction As StampActions = StampActions.EditedBy
    Private _StampColor As Color = Color.Blue
    ''' <summary>
    ''' The file last opened or saved; Save writes to it, and asks for a name while it is empty.
    ''' </summary>
    Private sFileName As String = ""
#End Region

#Region " New "
    Public Sub New()
        MyBase.New()
        rtb.Dock = DockStyle.Fill
        rtb.Name = "rtb1"
        tb.Dock = DockStyle.Top
        tb.Name = "tb1"
        tb.ShowToolTips = True
        tb.DropDownArrows = True
        tb.ImageList = New ImageList
        tb.ImageList.ColorDepth = ColorDepth.Depth32Bit
        tb.ImageList.ImageSize = New Size(16, 16)

        AddButton("New", "Nuevo", "+")
        AddButton("Open", "Abrir", "A")
        AddButton("Save", "Guardar", "G")
        AddButton("SaveAs", "Guardar como", "G+")
        AddSeparator()
        AddButton("Cut", "Cortar", "X")
        AddButton("Copy", "Copiar", "C")
        AddButton("Paste", "Pegar", "P")
        AddButton("Undo", "Deshacer", "<")
        AddButton("Redo", "Rehacer", ">")
        AddSeparator()
        AddButton("Bold", "Negrita", "N", FontStyle.Bold)
        AddButton("Italic", "Cursiva", "K", FontStyle.Italic)
        AddButton("Underline", "Subrayado", "S", FontStyle.Underline)
        AddButton("Strikeout", "Tachado", "T", FontStyle.Strikeout)
        AddSeparator()
        AddButton("LeftJustify", "Alinear a la izquierda", "|=")
        AddButton("CenterJustify", "Centrar", "=")
        AddButton("RightJustify", "Alinear a la derecha", "=|")
        AddButton("Bullet", "Viñetas", ChrW(&H2022))
        AddSeparator()
        AddButton("Font", "Fuente", "F")
        Dim mnuSize As New ContextMenu
        For Each iSize As Integer In New Integer() {8, 9, 10, 11, 12, 14, 16, 18, 20, 24, 28, 36}
            mnuSize.MenuItems.Add(iSize.ToString, AddressOf FontSize_Click)
        Next
        AddButton("FontSize", "Tamaño de fuente", "12", FontStyle.Regular, mnuSize)
        AddButton("Colors", "Color", "A", FontStyle.Underline)
        Dim mnuColor As New ContextMenu
        Dim sColors() As String = {"Negro", "Rojo", "Verde", "Azul", "Naranja", "Gris"}
        Dim cColors() As Color = {Color.Black, Color.Red, Color.Green, Color.Blue, Color.Orange, Color.Gray}
        For i As Integer = 0 To sColors.Length - 1
            mnuColor.MenuItems.Add(New MenuItem(sColors(i), AddressOf ColorMenu_Click) With {.Tag = cColors(i)})
        Next
        AddButton("ColorCombo", "Colores", "Co", FontStyle.Regular, mnuColor)
        AddSeparator()
        AddButton("Replace", "Reemplazar", "ab")
        AddButton("Stamp", "Firma y fecha", "@")
        AddButton("InsertImage", "Insertar imagen", "Im")

        ' The toolbar is added last so that it docks first, above the filling RichTextBox.
        Me.Controls.Add(rtb)
        Me.Controls.Add(tb)
    End Sub

    ''' <summary>
    ''' Adds a button whose image is sGlyph drawn in Style; sCaption is its tooltip and, with
    ''' ShowToolBarText, its text. A menu makes it a drop-down button.
    ''' </summary>
    Private Sub AddButton(ByVal sKey As String, ByVal sCaption As String, ByVal sGlyph As String, _
                          Optional ByVal Style As FontStyle = FontStyle.Regular, Optional ByVal mnu As ContextMenu = Nothing)
        Dim bmp As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(bmp), f As New Font(Me.Font, Style)
            Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(sGlyph, f, Brushes.Black, New RectangleF(0, 0, 16, 16), sf)
        End Using
        tb.ImageList.Images.Add(bmp)

        Dim btn As New ToolBarButton
        btn.ImageIndex = tb.ImageList.Images.Count - 1
        btn.Tag = sKey
        btn.ToolTipText = sCaption
        If mnu IsNot Nothing Then
            btn.Style = ToolBarButtonStyle.DropDownButton
            btn.DropDownMenu = mnu
        End If
        tb.Buttons.Add(btn)
        mButtons.Add(sKey, btn)
    End Sub

    Private Sub AddSeparator()
        tb.Buttons.Add(New ToolBarButton With {.Style = ToolBarButtonStyle.Separator})
    End Sub
#End Region

#Region " Properties "
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RichTextBox() As RichTextBox
        Get
            Return rtb
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Toolbar() As dormevanToolbar
        Get
            Return tb
        End Get
    End Property

    ''' <summary>
    ''' The plain text of the RichTextBox, without formatting. Nothing clears it.
    ''' </summary>
    Public Property FlatText() As String
        Get
            Return rtb.Text
        End Get
        Set(ByVal value As String)
            rtb.Text = value
        End Set
    End Property

    Public Property AcceptsTab() As Boolean
        Get
            Return rtb.AcceptsTab
        End Get
        Set(ByVal value As Boolean)
            rtb.AcceptsTab = value
        End Set
    End Property

    Public Property AutoWordSelection() As Boolean
        Get
            Return rtb.AutoWordSelection
        End Get
        Set(ByVal value As Boolean)
            rtb.AutoWordSelection = value
        End Set
    End Property

    Public Property DetectURLs() As Boolean
        Get
            Return rtb.DetectUrls
        End Get
        Set(ByVal value As Boolean)
            rtb.DetectUrls = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only text also leaves only Copy, Save and Save As working on the toolbar.
    ''' </summary>
    Public Property IsReadOnly() As Boolean
        Get
            Return rtb.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            rtb.ReadOnly = value
        End Set
    End Property

    Public Property StampAction() As StampActions
        Get
            Return _StampAction
        End Get
        Set(ByVal value As StampActions)
            _StampAction = value
        End Set
    End Property

    ''' <summary>
    ''' The colour of the text that the stamp button inserts.
    ''' </summary>
    Public Property StampColor() As Color
        Get
            Return _StampColor
        End Get
        Set(ByVal value As Color)
            _StampColor = value
        End Set
    End Property

    Public Property ShowToolBar() As Boolean
        Get
            Return _ShowToolBar
        End Get
        Set(ByVal value As Boolean)
            _ShowToolBar = value
            tb.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Writes each button's caption under its image, or leaves it as an image with a tooltip.
    ''' </summary>
    Public Property ShowToolBarText() As Boolean
        Get
            Return _ShowToolBarText
        End Get
        Set(ByVal value As Boolean)
            _ShowToolBarText = value
            For Each btn As ToolBarButton In mButtons.Values
                btn.Text = If(value, btn.ToolTipText, "")
            Next
        End Set
    End Property

    Public Property ShowNew() As Boolean
        Get
            Return mButtons("New").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("New").Visible = value
        End Set
    End Property
    Public Property ShowOpen() As Boolean
        Get
            Return mButtons("Open").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Open").Visible = value
        End Set
    End Property
    Public Property ShowSave() As Boolean
        Get
            Return mButtons("Save").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Save").Visible = value
        End Set
    End Property
    Public Property ShowSaveAs() As Boolean
        Get
            Return mButtons("SaveAs").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("SaveAs").Visible = value
        End Set
    End Property
    Public Property ShowCut() As Boolean
        Get
            Return mButtons("Cut").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Cut").Visible = value
        End Set
    End Property
    Public Property ShowCopy() As Boolean
        Get
            Return mButtons("Copy").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Copy").Visible = value
        End Set
    End Property
    Public Property ShowPaste() As Boolean
        Get
            Return mButtons("Paste").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Paste").Visible = value
        End Set
    End Property
    Public Property ShowUndo() As Boolean
        Get
            Return mButtons("Undo").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Undo").Visible = value
        End Set
    End Property
    Public Property ShowRedo() As Boolean
        Get
            Return mButtons("Redo").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Redo").Visible = value
        End Set
    End Property
    Public Property ShowBold() As Boolean
        Get
            Return mButtons("Bold").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Bold").Visible = value
        End Set
    End Property
    Public Property ShowItalic() As Boolean
        Get
            Return mButtons("Italic").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Italic").Visible = value
        End Set
    End Property
    Public Property ShowUnderline() As Boolean
        Get
            Return mButtons("Underline").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Underline").Visible = value
        End Set
    End Property
    Public Property ShowStrikeout() As Boolean
        Get
            Return mButtons("Strikeout").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Strikeout").Visible = value
        End Set
    End Property
    Public Property ShowLeftJustify() As Boolean
        Get
            Return mButtons("LeftJustify").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("LeftJustify").Visible = value
        End Set
    End Property
    Public Property ShowCenterJustify() As Boolean
        Get
            Return mButtons("CenterJustify").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("CenterJustify").Visible = value
        End Set
    End Property
    Public Property ShowRightJustify() As Boolean
        Get
            Return mButtons("RightJustify").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("RightJustify").Visible = value
        End Set
    End Property
    Public Property ShowBullet() As Boolean
        Get
            Return mButtons("Bullet").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Bullet").Visible = value
        End Set
    End Property
    Public Property ShowFont() As Boolean
        Get
            Return mButtons("Font").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Font").Visible = value
        End Set
    End Property
    Public Property ShowFontSize() As Boolean
        Get
            Return mButtons("FontSize").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("FontSize").Visible = value
        End Set
    End Property
    Public Property ShowColors() As Boolean
        Get
            Return mButtons("Colors").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Colors").Visible = value
        End Set
    End Property
    Public Property ShowColorCombo() As Boolean
        Get
            Return mButtons("ColorCombo").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("ColorCombo").Visible = value
        End Set
    End Property
    Public Property ShowReplace() As Boolean
        Get
            Return mButtons("Replace").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Replace").Visible = value
        End Set
    End Property
    Public Property ShowStamp() As Boolean
        Get
            Return mButtons("Stamp").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("Stamp").Visible = value
        End Set
    End Property
    Public Property ShowInsertImage() As Boolean
        Get
            Return mButtons("InsertImage").Visible
        End Get
        Set(ByVal value As Boolean)
            mButtons("InsertImage").Visible = value
        End Set
    End Property
#End Region

#Region " Toolbar "
    Private Sub tb_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles tb.ButtonClick
        Dim sKey As String = CStr(e.Button.Tag)
        If rtb.ReadOnly AndAlso Array.IndexOf(New String() {"Copy", "Save", "SaveAs"}, sKey) < 0 Then Return
        Try
            Select Case sKey
                Case "New" : rtb.Clear() : sFileName = ""
                Case "Open" : OpenFile()
                Case "Save" : SaveFile(sFileName)
                Case "SaveAs" : SaveFile("")
                Case "Cut" : rtb.Cut()
                Case "Copy" : rtb.Copy()
                Case "Paste" : rtb.Paste()
                Case "Undo" : rtb.Undo()
                Case "Redo" : rtb.Redo()
                Case "Bold" : ToggleStyle(FontStyle.Bold)
                Case "Italic" : ToggleStyle(FontStyle.Italic)
                Case "Underline" : ToggleStyle(FontStyle.Underline)
                Case "Strikeout" : ToggleStyle(FontStyle.Strikeout)
                Case "LeftJustify" : rtb.SelectionAlignment = HorizontalAlignment.Left
                Case "CenterJustify" : rtb.SelectionAlignment = HorizontalAlignment.Center
                Case "RightJustify" : rtb.SelectionAlignment = HorizontalAlignment.Right
                Case "Bullet" : rtb.SelectionBullet = Not rtb.SelectionBullet
                Case "Font" : ChooseFont()
                Case "Colors" : rtb.SelectionColor = Funciones.ShowColorPicker(rtb.SelectionColor)
                Case "FontSize", "ColorCombo"
                    ' A click on the button itself opens the same menu as its arrow.
                    DirectCast(e.Button.DropDownMenu, ContextMenu).Show(tb, New Point(e.Button.Rectangle.Left, e.Button.Rectangle.Bottom))
                Case "Replace" : ReplaceText()
                Case "Stamp" : Stamp()
                Case "InsertImage" : InsertImage()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Switches one style on or off for the selection. A selection of mixed fonts has no
    ''' SelectionFont and takes the control's font with the style switched.
    ''' </summary>
    Private Sub ToggleStyle(ByVal Style As FontStyle)
        Dim f As Font = If(rtb.SelectionFont, rtb.Font)
        rtb.SelectionFont = New Font(f, f.Style Xor Style)
    End Sub

    Private Sub FontSize_Click(ByVal sender As Object, ByVal e As EventArgs)
        If rtb.ReadOnly Then Return
        Dim f As Font = If(rtb.SelectionFont, rtb.Font)
        rtb.SelectionFont = New Font(f.FontFamily, CSng(CType(sender, MenuItem).Text), f.Style)
    End Sub

    Private Sub ColorMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        If rtb.ReadOnly Then Return
        rtb.SelectionColor = CType(CType(sender, MenuItem).Tag, Color)
    End Sub

    Private Sub ChooseFont()
        Using dlg As New FontDialog
            dlg.Font = If(rtb.SelectionFont, rtb.Font)
            If dlg.ShowDialog(Me) = DialogResult.OK Then rtb.SelectionFont = dlg.Font
        End Using
    End Sub

    Private Sub OpenFile()
        Using dlg As New OpenFileDialog
            dlg.Filter = RTF_FILTER
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                rtb.LoadFile(dlg.FileName)
                sFileName = dlg.FileName
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes the text as RTF to sName, or to a file chosen in a dialog when sName is empty.
    ''' </summary>
    Private Sub SaveFile(ByVal sName As String)
        If sName = "" Then
            Using dlg As New SaveFileDialog
                dlg.Filter = RTF_FILTER
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                sName = dlg.FileName
            End Using
        End If
        rtb.SaveFile(sName)
        sFileName = sName
    End Sub

    ''' <summary>
    ''' frmFind asks for the text to find and its replacement. Replace changes the next match from
    ''' the caret on; Replace All changes every match from the start.
    ''' </summary>
    Private Sub ReplaceText()
        Using f As New frmFind
            f.FindTextBox.Text = rtb.SelectedText
            If f.ShowDialog(Me) = DialogResult.Cancel OrElse f.sFindText = "" Then Return
            Dim opts As RichTextBoxFinds = RichTextBoxFinds.None
            If f.bMachCase Then opts = opts Or RichTextBoxFinds.MatchCase
            If f.bWholeWord Then opts = opts Or RichTextBoxFinds.WholeWord
            Dim iPos As Integer = If(f.bReplaceAll, 0, rtb.SelectionStart)
            Do
                ' Find selects the match, so SelectedText replaces it.
                iPos = rtb.Find(f.sFindText, iPos, opts)
                If iPos < 0 Then Exit Do
                rtb.SelectedText = f.sReplaceText
                iPos += f.sReplaceText.Length
            Loop While f.bReplaceAll AndAlso iPos < rtb.TextLength
        End Using
    End Sub

    ''' <summary>
    ''' Inserts the user name and the date at the caret, in StampColor; typing goes on in the
    ''' control's colour.
    ''' </summary>
    Private Sub Stamp()
        Dim sStamp As String
        If _StampAction = StampActions.EditedBy Then
            sStamp = "Editado por " & Environment.UserName & " (" & Now.ToString("g") & ")"
        Else
            sStamp = Environment.UserName & " - " & Now.ToString("g")
        End If
        Dim iStart As Integer = rtb.SelectionStart
        rtb.SelectedText = sStamp
        rtb.Select(iStart, sStamp.Length)
        rtb.SelectionColor = _StampColor
        rtb.Select(iStart + sStamp.Length, 0)
        rtb.SelectionColor = rtb.ForeColor
    End Sub

    ''' <summary>
    ''' Pastes a chosen picture at the caret through the clipboard, then puts the clipboard's
    ''' former content back.
    ''' </summary>
    Private Sub InsertImage()
        Using dlg As New OpenFileDialog
            dlg.Filter = "Imágenes|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim oClip As IDataObject = Clipboard.GetDataObject()
            Using img As Image = Image.FromFile(dlg.FileName)
                Clipboard.SetImage(img)
            End Using
            rtb.Paste(DataFormats.GetFormat(DataFormats.Bitmap))
            If oClip IsNot Nothing Then Clipboard.SetDataObject(oClip)
        End Using
    End Sub
#End Region

    Private Sub rtb_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rtb.TextChanged
        Me.OnTextChanged(e)
    End Sub

End Class
