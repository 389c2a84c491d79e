''' <summary>
''' Composes a printable sheet by drawing text and rectangles onto one in-memory bitmap, then sends
''' that bitmap to a printer or a preview through a PrintDocument. Each field's position, maximum
''' length and wrap-or-truncate rule is read from the XML_CONFIG sheet node selected by nSheetId,
''' shifted by nFixX and nFixY. The first drawing call creates the bitmap from Width and Height, so
''' both must be set before drawing, and later changes do not resize it. The PrintPage handler
''' copies the finished bitmap onto the page, and Dispose releases the bitmap, its graphics and the
''' document.
''' </summary>
Public Class Print

    Private WithEvents pd As New System.Drawing.Printing.PrintDocument
    Private Image As Bitmap
    Private gfx As Graphics

    ''' <summary>
    ''' Each value is matched against the ID attribute of a child of the sheet node in ConfigField.
    ''' </summary>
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

    ''' <summary>
    ''' Vertical offset in pixels of the second line when AddText wraps a field.
    ''' </summary>
    Private nDiference As Integer = 13                  ' Distancia de lineas por defecto.
    Private nCharDif As Integer = 5                     ' Diferencia de caracteres para el truncado.

    Private _Width As Integer
    Private _Height As Integer
    Private _Font As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 11)
    Private _Brush As Brush = Brushes.Black
    Private _PrinterName As String

    Public Property Font() As System.Drawing.Font
        Get
            Return Me._Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            Me._Font = value
        End Set
    End Property

    Public Property Brush() As Brush
        Get
            Return Me._Brush
        End Get
        Set(ByVal value As Brush)
            Me._Brush = value
        End Set
    End Property

    Public ReadOnly Property InstalledPrinters() As Printing.PrinterSettings.StringCollection
        Get
            Return System.Drawing.Printing.PrinterSettings.InstalledPrinters
        End Get
    End Property

    Public Property PrinterName() As String
        Get
            Return _PrinterName
        End Get
        Set(ByVal Value As String)
            ' The new name is applied to the document first so IsValid can be checked; an unknown
            ' printer restores the previous name, so the property keeps only names the document
            ' accepts.
            Dim strOldName As String = pd.PrinterSettings.PrinterName
            _PrinterName = Value
            pd.PrinterSettings.PrinterName = Value

            If pd.PrinterSettings.IsValid = False Then
                _PrinterName = strOldName
                pd.PrinterSettings.PrinterName = strOldName
            End If
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal value As Integer)
            _Height = value
        End Set
    End Property

    Public Sub New()
        ' Starts from the printer that a new PrintDocument selects, the system default.
        _PrinterName = pd.PrinterSettings.PrinterName
    End Sub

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

        Dim Fld As sField = ConfigField(Campo, Texto)

        ' A missing sheet, a missing field node or non-numeric room text makes ConfigField return
        ' an empty sField with Length 0, so nothing is drawn.
        If Fld.Length = 0 Then Exit Sub

        ' Only numeric text gets here, since ConfigField already rejected the rest; rooms 1 to 3
        ' print an "X" at that room's own position instead of the number.
        If Campo = Fields.Sala AndAlso CInt(Texto) <= 3 Then Texto = "X"

        Dim Txt1, Txt2 As String

        ' Cut true truncates to Length; otherwise overlong text is split at a divisor into two
        ' lines, the second not limited to Length. Example: Length 10 and "Juan Perez Lopez" give
        ' "Juan" and "Perez Lopez".
        If Texto.Length > Fld.Length AndAlso Not Fld.Cut Then

            CutText(Texto, Fld.Length, Txt1, Txt2)

            gfx.DrawString(Txt1, _Font, cBrush, Fld.Left, Fld.Top)
            gfx.DrawString(Txt2, _Font, cBrush, Fld.Left, Fld.Top + nDiference)

        Else

            gfx.DrawString(Mid(Texto, 1, Fld.Length), _Font, cBrush, Fld.Left, Fld.Top)

        End If

    End Sub

    ''' <summary>
    ''' Draws at free coordinates with its own font and brush, without the sheet configuration.
    ''' </summary>
    Public Sub AddFullText(ByVal Texto As String, ByVal Font As System.Drawing.Font, ByVal Brush As Brush, _
                           ByVal X As Single, ByVal Y As Single)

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

    Public Sub PrintPreview()
        Dim pdf As New melteLix.dormevanPrintPreviewDialog

        pdf.Document = pd

        pdf.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the bitmap as drawn so far; it exists only after a drawing call has created it.
    ''' </summary>
    Public Sub SaveImage(ByVal FileName As String, ByVal Format As System.Drawing.Imaging.ImageFormat)
        Image.Save(FileName, Format)
    End Sub

    ''' <summary>
    ''' Takes the first installed printer whose name equals Name, or contains it when bLike is true,
    ''' ignoring case.
    ''' </summary>
    Public Function SelectPrinter(ByVal Name As String, Optional ByVal bLike As Boolean = False) As Boolean

        Dim bAns As Boolean = False
        Dim strPrinterName2 As String

        For Each strPrinterName2 In InstalledPrinters
            If Not bLike Then
                If strPrinterName2.ToUpper = Name.ToUpper Then
                    PrinterName = strPrinterName2
                    bAns = True
                    Exit For
                End If
            Else
                If strPrinterName2.ToUpper.IndexOf(Name.ToUpper) >= 0 Then
                    PrinterName = strPrinterName2
                    bAns = True
                    Exit For
                End If
            End If
        Next

        ' After Exit For, strPrinterName2 holds the matched name; if the PrinterName setter
        ' rejected it and kept the old one, the names differ and the result is False.
        If PrinterName <> strPrinterName2 Then bAns = False

        Return bAns

    End Function

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage

        ' The whole sheet is one bitmap, so one page is printed with the bitmap at the page
        ' origin.
        e.Graphics.DrawImage(Image, 0, 0)

    End Sub

    Private Sub CreateBitmap()
        Image = New Drawing.Bitmap(_Width, _Height)
        gfx = Graphics.FromImage(Image)
        ' Fills the new bitmap white so undrawn areas are opaque white rather than transparent.
        gfx.FillRectangle(Brushes.White, gfx.VisibleClipBounds)
    End Sub

#Region " Procedimientos de Utilidad "

    Public Function ConfigField(ByVal Campo As Fields, Optional ByVal Texto As String = Nothing) As sField

        ' XPath selects the configuration node of the current sheet by its ID.
        Dim nNode As System.Xml.XmlElement = XML_CONFIG.DocumentElement.SelectSingleNode("SHEETS/*[@ID='" & nSheetId.ToString & "']")

        If nNode Is Nothing Then
            MessageBox.Show("Debe seleccionarse una configuración válida de la hoja de asignación.", "Impresión", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        Dim sNode As System.Xml.XmlElement

        Try

            ' Room text of 1 to 3 selects the node named SALA plus the trimmed text, so "2" gives
            ' SALA2; higher numbers share the SALA+ node. Non-numeric text throws in CInt and is
            ' returned as an empty field.
            If Campo = Fields.Sala Then
                If CInt(Texto) <= 3 Then
                    sNode = nNode.SelectSingleNode("*[@ID='" & CInt(Campo).ToString & "' and @NAME='SALA" & Texto.Trim & "']")
                Else
                    sNode = nNode.SelectSingleNode("*[@ID='" & CInt(Campo).ToString & "' and @NAME='SALA+']")
                End If
            Else
                sNode = nNode.SelectSingleNode("*[@ID='" & CInt(Campo).ToString & "']")
            End If

        Catch ex As Exception
            Return Nothing
        End Try
        If sNode Is Nothing Then Return Nothing

        Dim Field As sField

        ' Positions are shifted by nFixX and nFixY; the length attribute is read under the name
        ' LENGHT, spelled as it stands.
        Field.Top = CInt(sNode.GetAttribute("TOP")) + nFixY
        Field.Left = CInt(sNode.GetAttribute("LEFT")) + nFixX
        Field.Length = CInt(sNode.GetAttribute("LENGHT"))
        Field.Cut = CBool(sNode.GetAttribute("CUT"))

        Return Field
    End Function

    ''' <summary>
    ''' Scans back from position Lenght to the nearest divisor character and splits just after it,
    ''' trimming both halves; with no divisor the split falls at Lenght itself. Text2 is assigned
    ''' only when text remains after the split.
    ''' </summary>
    Public Sub CutText(ByVal CompleteText As String, ByVal Lenght As Integer, ByRef Text1 As String, ByRef Text2 As String)
        Dim i As Integer = Lenght

        ' Algorithm: Find the first division and then divide
        Do Until i < 1 OrElse TextDivision(Mid(CompleteText, i, 1))
            ' Find a divisor
            i = i - 1
        Loop

        If i < 1 Then i = Lenght

        Text1 = Mid(CompleteText, 1, i).Trim

        If i < CompleteText.Length Then Text2 = Mid(CompleteText, i + 1, CompleteText.Length - i).Trim

    End Sub

    Private Function TextDivision(ByVal Caracter As String) As Boolean
        ' This functions find the character that are the text divisors.
        Const Divisors As String = " ;-,.:/&\)=?!_"

        If InStr(Divisors, Caracter) > 0 Then Return True

        Return False   ' Is not a divisor
    End Function

#End Region

    ''' <summary>
    ''' Field layout returned by ConfigField: pixel position, maximum characters per line, and
    ''' whether overlong text is truncated (Cut true) or wrapped.
    ''' </summary>
    Public Structure sField
        Public Left As Integer
        Public Top As Integer
        Public Length As Integer
        Public Cut As Boolean
    End Structure

End Class
