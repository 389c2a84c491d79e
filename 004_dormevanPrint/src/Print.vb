' Renders one printed sheet by drawing text and shapes onto an in-memory white bitmap, then sends
' that bitmap to the selected printer as a single page. Width and Height must be set before the
' first drawing call, because CreateBitmap sizes the bitmap from them once and every draw method
' then shares the same Graphics. AddText places each field using the position, maximum length and
' cut flag that ConfigField reads from the sheet chosen by nSheetId in XML_CONFIG, so that
' configuration must be loaded first. Print raises PrintPage, whose handler copies the finished
' bitmap onto the page.
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing
Public Class Print
    Public Enum Fields
        Fecha = 1
        NumAsignacion = 2
        Sala = 3
        NombreEstudiante = 4
        NombreAyudante = 5
        Fuente = 6
        Titulo = 7
        MarcoCircunstancias = 8
        AspectoOratoria = 9
        Mensaje = 10
        Mensaje2 = 11
    End Enum
    Private WithEvents pd As PrintDocument
    Private Image As Bitmap
    Private gfx As Graphics
    Private nDiference As Integer = 13
    Private nCharDif As Integer = 5

    Public Property Font As Font = New Font("Times New Roman", 11)
    Public Property Brush As Brush = Brushes.Black
    Public ReadOnly Property InstalledPrinters As System.Drawing.Printing.PrinterSettings.StringCollection
        Get
            Return PrinterSettings.InstalledPrinters
        End Get
    End Property
    Public Property PrinterName() As String
        Get
            Return _PrinterName
        End Get
        Set(ByVal Value As String)
            ' The new name is kept only if PrinterSettings reports it valid. Otherwise both the
            ' field and the document revert, so an unknown name leaves the current printer in
            ' place.
            Dim OldPrinter As String = pd.PrinterSettings.PrinterName
            _PrinterName = Value
            pd.PrinterSettings.PrinterName = Value
            If Not pd.PrinterSettings.IsValid Then
                _PrinterName = OldPrinter
                pd.PrinterSettings.PrinterName = OldPrinter
            End If
        End Set
    End Property
    Private _PrinterName As String
    Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal Value As Integer)
            _Width = Value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal Value As Integer)
            _Height = Value
        End Set
    End Property
    Private _Width, _Height As Integer

    Public Sub New()
        pd = New PrintDocument

        _PrinterName = pd.PrinterSettings.PrinterName
    End Sub


    ''' <summary>
    ''' Layout of one field: its position in pixels, the maximum characters per line in Lenght, and
    ''' Cut, which truncates overflow instead of wrapping it.
    ''' </summary>
    Private Structure sField
        Dim Left, Top, Lenght As Integer
        Dim Cut As Boolean
    End Structure

    Public Sub Dispose()
        If Image IsNot Nothing Then Image.Dispose()
        If gfx IsNot Nothing Then gfx.Dispose()
        pd.Dispose()
    End Sub

    Public Sub AddText(ByVal Campo As Fields, ByVal Texto As String)
        AddText(Campo, Texto, _Brush)
    End Sub
    Public Sub AddText(ByVal Campo As Fields, ByVal Texto As String, ByVal cBrush As Brush)
        If Texto Is Nothing Then Exit Sub
        If Image Is Nothing Then CreateBitmap()
        Dim sConfig As sField = ConfigField(Campo, Texto)
        ' A zero Lenght is how ConfigField signals that no sheet or field layout was found, so the
        ' field is silently skipped.
        If sConfig.Lenght = 0 Then Exit Sub

        ' Must follow ConfigField, which picks the room position from the original number. Rooms 1
        ' to 3 print "X" in their own box, while higher rooms print the number.
        If Campo = Fields.Sala AndAlso CInt(Texto) <= 3 Then Texto = "X"

        ' Example: Lenght 10, Cut false, text "Juan Perez Lopez". CutText finds no space at
        ' position 10 and steps back to the space at 5, so "Juan" is drawn and then "Perez Lopez"
        ' one nDiference lower. The second line is not shortened to Lenght.
        If Texto.Length > sConfig.Lenght AndAlso Not sConfig.Cut Then
            Dim Text1, Text2 As String

            CutText(Texto, sConfig.Lenght, Text1, Text2)
            gfx.DrawString(Text1, _Font, cBrush, sConfig.Left, sConfig.Top)
            gfx.DrawString(Text2, _Font, cBrush, sConfig.Left, sConfig.Top + nDiference)
        Else
            gfx.DrawString(Mid(Texto, 1, sConfig.Lenght), _Font, cBrush, sConfig.Left, sConfig.Top)
        End If
    End Sub
    Private Sub CutText(ByVal CompleteText As String, ByVal Lenght As Integer, ByRef Text1 As String, ByRef Text2 As String)
        ' Walks back from position Lenght to the last space at or before it. If the first Lenght
        ' characters hold no space, n returns to Lenght and the word is split there.
        Dim n As Integer = Lenght
        Do Until n < 1 OrElse Mid(CompleteText, n, 1) = " "
            n -= 1
        Loop
        If n < 1 Then n = Lenght
        Text1 = Mid(CompleteText, 1, n).Trim
        Text2 = Mid(CompleteText, n + 1, CompleteText.Length - n).Trim
    End Sub
    Public Sub AddFullText(ByVal Texto As String, ByVal Font As Font, ByVal Brush As Brush, ByVal X As Single, ByVal Y As Single)
        If Image Is Nothing Then CreateBitmap()
        gfx.DrawString(Texto, Font, Brush, X, Y)
    End Sub

    Public Sub AddRectangle(ByVal Pen As Pen, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Single, ByVal Height As Single)
        If Image Is Nothing Then CreateBitmap()
        gfx.DrawRectangle(Pen, X, Y, Width, Height)
    End Sub

    Public Sub Print()
        pd.Print()
    End Sub

    Public Sub SaveImage(ByVal FileName As String, ByVal Format As ImageFormat)
        Image.Save(FileName, Format)
    End Sub
    ''' <summary>
    ''' This method select printer
    ''' </summary>
    ''' <param name="Name">Name of the printer</param>
    ''' <returns>True if the printer was selected</returns>
    Public Function SelectPrinter(ByVal Name As String, Optional ByVal bLike As Boolean = False) As Boolean
        Dim PrinterSelected As String
        For Each PrinterSelected In InstalledPrinters
            If bLike = False Then
                If PrinterSelected.ToUpper <> Name.ToUpper Then Continue For
                PrinterName = PrinterSelected
                SelectPrinter = True
                Exit For
            Else
                If PrinterSelected.ToUpper.IndexOf(Name.ToUpper) >= 0 Then

                    PrinterName = PrinterSelected
                    SelectPrinter = True
                    Exit For
                End If
            End If
        Next
        ' A match returns False when the PrinterName setter rejected the chosen printer and kept
        ' the old one. With no match the result stays at its default False.
        If PrinterName <> PrinterSelected Then SelectPrinter = False
    End Function
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        e.Graphics.DrawImage(Image, 0, 0)
    End Sub

    Private Sub CreateBitmap()
        ' The bitmap is sized from Width and Height at this moment only; later changes to them do
        ' not resize the existing bitmap.
        Image = New Bitmap(_Width, _Height)
        gfx = Graphics.FromImage(Image)
        gfx.FillRectangle(Brushes.White, gfx.VisibleClipBounds)

    End Sub

    Private Function ConfigField(ByVal Campo As Fields, Optional ByVal Texto As String = Nothing) As sField

        ' Only the sheet whose ID equals nSheetId under SHEETS is used. If it is absent, the user
        ' is told and the default structure, with Lenght zero, is returned.
        Dim xSheet As System.Xml.XmlElement = XML_CONFIG.DocumentElement.SelectSingleNode("SHEETS/*[@ID='" & CStr(nSheetId) & "']")
        If xSheet Is Nothing Then
            MessageBox.Show("Debe seleccionarse una configuración válida de la hoja de asignación.", "Impresión", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        Dim xCampo As System.Xml.XmlElement
        Try
            If Campo = Fields.Sala Then
                ' Rooms 1 to 3 each have their own element, so text "2" selects NAME='SALA2',
                ' while any higher room shares 'SALA+'. Non-numeric room text makes CInt throw,
                ' and an empty layout is returned.
                If CInt(Texto) <= 3 Then
                    xCampo = xSheet.SelectSingleNode("*[@ID='" & CStr(Campo) & "' and @NAME='SALA" & Texto.Trim & "']")
                Else
                    xCampo = xSheet.SelectSingleNode("*[@ID='" & CStr(Campo) & "' and @NAME='SALA+']")
                End If
            Else : xCampo = xSheet.SelectSingleNode("*[@ID='" & CStr(Campo) & "']")
            End If

        Catch ex As Exception
            Return Nothing
        End Try
        If xCampo Is Nothing Then Return Nothing

        With ConfigField
            .Top = xCampo.GetAttribute("TOP")
            .Left = xCampo.GetAttribute("LEFT")
            .Lenght = xCampo.GetAttribute("LENGHT")
            .Cut = xCampo.GetAttribute("CUT")
        End With

    End Function


End Class
