' Fills in a form image with assignment data. PrintImage copies a base PNG to a new temporary file
' and loads it into an in-memory bitmap. It then draws each field through TextOnImage, which asks
' GetPosition for that field's fixed pixel coordinates. The base PNG is extracted once per
' instance, and its path is kept in sBaseImageFile for later calls. PrintImage sets the shared
' Font field before any drawing, so TextOnImage depends on being called from it.
Imports System.Drawing

Public Class PrintToImage
    Private Brush As New SolidBrush(Color.Black)
    Private Font As Font
    Private sBaseImageFile As String
    ''' <summary>
    ''' Names each field on the form; GetPosition maps every member to a point. The Nombre2,
    ''' Titulo2, Fuente2 and Ayudante2 members carry the second line of a field that was split.
    ''' </summary>
    Public Enum eType
        etDetalle = 0
        etNombre = 1
        etNombre2 = 2
        etTitulo = 3
        etTitulo2 = 4
        etAsignacion = 5
        etFecha = 6
        etFuente = 7
        etFuente2 = 8
        etAyudante = 9
        etAyudante2 = 10
        etMC = 11
        etSala1 = 12
        etSala2 = 13
        etSala3 = 14
        etAO = 15
        etMC2 = 16
    End Enum

    Public Function PrintImage(ByVal Fecha As Date, ByVal NumAsignacion As String, ByVal Sala As Integer, ByVal NombreEstudiante As String, ByVal NombreAyudante As String, ByVal Fuente As String, ByVal Titulo As String, ByVal MarcoCircunstancias As Integer, ByVal AspectoOratoria As Integer, Optional ByVal Mensaje As String = Nothing, Optional ByVal bVisita As Boolean = False) As String
        Dim Printer As Print = New Print
        Dim sNewImage1 As String = Nothing
        Dim sNewImage2 As String = Nothing
        Dim sNewFile As String
        Dim oImage As System.Drawing.Image
        Dim CurrentImage As System.Drawing.Bitmap
        Dim sMarco As String = Nothing
        Dim dFecha As Date

        Font = New Drawing.Font("Times New Roman", 11)

        ' A string equal to Nothing also matches an empty path, so only the first call on this
        ' instance extracts S89.PNG through SaveToDisk; later calls reuse that file.
        If sBaseImageFile = Nothing Then
            ' GetTempFileName creates an empty .tmp file; deleting it and swapping the extension
            ' yields a unique .png path.
            sBaseImageFile = System.IO.Path.GetTempFileName()
            System.IO.File.Delete(sBaseImageFile)
            sBaseImageFile = sBaseImageFile.Replace(System.IO.Path.GetFileName(sBaseImageFile), System.IO.Path.GetFileNameWithoutExtension(sBaseImageFile) & ".png")
            SaveToDisk("S89.PNG", sBaseImageFile)
        End If
        sNewFile = System.IO.Path.GetTempFileName()
        System.IO.File.Delete(sNewFile)
        sNewFile = sNewFile.Replace(System.IO.Path.GetFileName(sNewFile), System.IO.Path.GetFileNameWithoutExtension(sNewFile) & ".png")
        System.IO.File.Copy(sBaseImageFile, sNewFile, True)
        oImage = System.Drawing.Image.FromFile(sNewFile)
        ' Drawing happens on a Bitmap copy so that oImage can be disposed, which releases the lock
        ' Image.FromFile keeps on sNewFile; otherwise the later Delete and Save on that path would
        ' fail.
        CurrentImage = New System.Drawing.Bitmap(oImage, oImage.Size)
        oImage.Dispose()

        If NombreEstudiante.Length > 20 Then
            Printer.CutText(NombreEstudiante, 20, sNewImage1, sNewImage2)
            TextOnImage(CurrentImage, eType.etNombre, sNewImage1)
            TextOnImage(CurrentImage, eType.etNombre2, sNewImage2)
        Else
            TextOnImage(CurrentImage, eType.etNombre, NombreEstudiante)
        End If
        TextOnImage(CurrentImage, eType.etAsignacion, NumAsignacion)
        ' For a visit, the printed date is the one NearWeekDay returns for dSchoolVisitDay rather
        ' than Fecha itself.
        If bVisita Then
            dFecha = NearWeekDay(Fecha, dSchoolVisitDay)
        Else
            dFecha = Fecha
        End If
        ' For 5 March, the numeric form prints "5/3"; otherwise MonthName gives the full month
        ' name in the current culture followed by " 5".
        If bNumberDate Then
            TextOnImage(CurrentImage, eType.etFecha, dFecha.Day.ToString & "/" & dFecha.Month.ToString)
        Else
            TextOnImage(CurrentImage, eType.etFecha, MonthName(dFecha.Month, False) & " " & dFecha.Day.ToString)
        End If
        If NombreAyudante.Length > 18 Then
            Printer.CutText(NombreAyudante, 18, sNewImage1, sNewImage2)
            TextOnImage(CurrentImage, eType.etAyudante, sNewImage1)
            TextOnImage(CurrentImage, eType.etAyudante2, sNewImage2)
        Else
            TextOnImage(CurrentImage, eType.etAyudante, NombreAyudante)
        End If
        If Fuente.Length > 25 Then
            Printer.CutText(Fuente, 25, sNewImage1, sNewImage2)
            TextOnImage(CurrentImage, eType.etFuente, sNewImage1)
            TextOnImage(CurrentImage, eType.etFuente2, sNewImage2)
        Else
            TextOnImage(CurrentImage, eType.etFuente, Fuente)
        End If
        If Titulo.Length > 70 Then
            Printer.CutText(Titulo, 70, sNewImage1, sNewImage2)
            TextOnImage(CurrentImage, eType.etTitulo, sNewImage1)
            TextOnImage(CurrentImage, eType.etTitulo2, sNewImage2)
        Else
            TextOnImage(CurrentImage, eType.etTitulo, Titulo)
        End If
        ' Zero or negative values skip both marco fields. The extra line at (50, 352) appears only
        ' when MarcoEsOtro returns True, showing the number and the text it put in sMarco.
        If MarcoCircunstancias > 0 Then
            TextOnImage(CurrentImage, eType.etMC, MarcoCircunstancias.ToString)
            If MarcoEsOtro(CStr(MarcoCircunstancias), sMarco) Then
                TextOnImage(CurrentImage, eType.etMC2, "Marco: " & MarcoCircunstancias.ToString.Trim & " -> " & sMarco)
            End If
        End If
        ' Any Sala other than 1 or 2, including 0, marks the third box.
        If Sala = 1 Then
            TextOnImage(CurrentImage, eType.etSala1, "X")
        ElseIf Sala = 2 Then
            TextOnImage(CurrentImage, eType.etSala2, "X")
        Else
            TextOnImage(CurrentImage, eType.etSala3, "X")
        End If
        If AspectoOratoria > 0 Then
            TextOnImage(CurrentImage, eType.etAO, CStr(AspectoOratoria))
        End If
        ' Mensaje is drawn at the top of the form even when the optional argument is left at its
        ' default.
        TextOnImage(CurrentImage, eType.etDetalle, Mensaje)

        ' The untouched copy is replaced by the drawn bitmap, and the caller takes ownership of
        ' the returned file.
        System.IO.File.Delete(sNewFile)
        CurrentImage.Save(sNewFile, System.Drawing.Imaging.ImageFormat.Png)
        CurrentImage.Dispose()
        Return sNewFile
    End Function
    ''' <summary>
    ''' Opens a new Graphics on the image for each field and disposes it afterwards; the result is
    ''' True in every case.
    ''' </summary>
    Private Function TextOnImage(ByRef Image As System.Drawing.Image, ByVal Campo As eType, ByVal Text As String) As Boolean
        Dim Position As Point = GetPosition(Campo)
        Dim g As Graphics = Graphics.FromImage(Image)
        g.DrawString(Text, Font, Brush, Position)
        g.Save()
        g.Flush()
        g.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Coordinates are pixels from the base image's top-left corner; each second-line position is
    ''' 15 pixels below its first line.
    ''' </summary>
    Private Function GetPosition(ByVal Campo As eType) As Point
        Select Case Campo
            Case eType.etNombre
                Return New Point(109, 78)
            Case eType.etNombre2
                Return New Point(109, 93)
            Case eType.etAsignacion
                Return New Point(408, 78)
            Case eType.etFecha
                Return New Point(482, 78)
            Case eType.etAyudante
                Return New Point(116, 110)
            Case eType.etAyudante2
                Return New Point(116, 125)
            Case eType.etFuente
                Return New Point(367, 110)
            Case eType.etFuente2
                Return New Point(367, 125)
            Case eType.etTitulo
                Return New Point(99, 142)
            Case eType.etTitulo2
                Return New Point(99, 157)
            Case eType.etMC
                Return New Point(213, 174)
            Case eType.etSala1
                Return New Point(316, 178)
            Case eType.etSala2
                Return New Point(395, 178)
            Case eType.etSala3
                Return New Point(472, 178)
            Case eType.etAO
                Return New Point(339, 221)
            Case eType.etDetalle
                Return New Point(50, 23)
            Case eType.etMC2
                Return New Point(50, 352)
        End Select
    End Function
End Class
