' Holds application-wide state and helpers: the loaded XML documents, the printer name, schedule
' and display settings, and small utilities. LoadConfig must run before printing, because
' ImprimirAsignacion reads sPrinterName and Print.ConfigField reads XML_CONFIG and nSheetId.
' CollectionText and CutText wrap text into lines, and LViewOrder sorts list views while keeping
' an arrow prefix in the header. SelectPrinter returns an "ID - NAME" string that LoadID and
' LoadText split apart, and InitWait, Wait and CloseWait share one reference-counted wait window.
' ImprimirAsignacion fills a Print object's fields for one assignment and sends it to the printer.
Option Explicit On

Imports System.Globalization
Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports System.Diagnostics
Imports dormevan.Library.modFunction
Imports System.Xml

Module modMain
    ''' <summary>
    ''' Captured at module load and again by Culture, so it holds the culture that was in force
    ''' before the en-US override.
    ''' </summary>
    Public OldCultureInfo As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' Counts InitWait calls not yet matched by CloseWait. The wait window is disposed only when
    ''' the count falls to zero, so nested operations share one window.
    ''' </summary>
    Private nWait As Integer = 0
    Public sPrinterName As String
    Public sBackUpPath As String
    Public XML_DATA, XML_SCHOOL, XML_CONFIG As XmlDocument
    Private img As ImageList
    Public NewCultureInfo As CultureInfo

#Region "Constantes editables"
    Public Enum ExcelColor
        Black = 1
        DarkBlue = 11
        Red = 3
        DarkGreen = 51
    End Enum
    Private Enum eExcelAlignment
        eAlignmentMiddleCenter = -4108
        eAlignmentMiddleLeft = -4131
        eAlignmentMiddleRight = -4152
    End Enum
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
    End Enum
    Public NormalColor As ExcelColor = ExcelColor.Black
    Public TitleColor As ExcelColor = ExcelColor.DarkBlue
    Public HeaderColor As ExcelColor = ExcelColor.DarkGreen
    Public ColorNoEntregada As Color = Color.LightCyan
    Public sProgramTitle As String = "PROGRAMA DE LA ESCUELA DEL MINISTERIO TEOCRÁTICO"
    Public dSchoolDay As DayOfWeek = DayOfWeek.Thursday
    Public dSchoolVisitDay As DayOfWeek = DayOfWeek.Tuesday
    Public nNormalState As Integer = 2
    Public nFinalState As Integer = 3
    Public nSustitutedState As Integer = 6
    Public nHelpSpeech As Integer = 7
    Public nSalasMaximas As Integer = 2
    Public nSheetId As Integer = 1
    Public nSelectionCount As Integer = 5
    Public nShowPopupTime As Integer = 5
    Public bShowDisableList As Boolean = False
    Public bLastNameFirst As Boolean = False
    Public nDisableCategory As Integer = 6
    Public bViewInitNotes As Boolean = True
    Public nIdSupEsc As Integer = 1
    Public bPrintSubEsc As Boolean = True
    Private MiddleCenter As eExcelAlignment = eExcelAlignment.eAlignmentMiddleCenter
    Private MiddleLeft As eExcelAlignment = eExcelAlignment.eAlignmentMiddleLeft
    Private MiddleRight As eExcelAlignment = eExcelAlignment.eAlignmentMiddleRight
    Private nMaxTitleLength As Integer = 65
    Private Landscape As Integer = 2
    Private Portrait As Integer = 1
#End Region
    ''' <summary>
    ''' Carga las configuraciones
    ''' </summary>
    Public Sub LoadConfig()
        ' Reads CONFIG.xml from the application folder. The GENERAL element supplies the printer
        ' name and LASTNAMEFIRST, which is converted implicitly to Boolean and so must hold a
        ' Boolean literal.
        XML_CONFIG = New XmlDocument
        XML_CONFIG.Load(Application.StartupPath & "\CONFIG.xml")
        Dim objROOT As XmlElement = XML_CONFIG.DocumentElement
        Dim xConfig As XmlElement = objROOT.SelectSingleNode("GENERAL")
        sPrinterName = xConfig.GetAttribute("PRINTER")
        bLastNameFirst = xConfig.GetAttribute("LASTNAMEFIRST")
    End Sub

    Public Function NearWeekDay(ByVal WeekDate As Date, ByVal Day As DayOfWeek) As Date
        ' DayOfWeek runs from Sunday 0 to Saturday 6, so the result is the requested day within
        ' the same Sunday-to-Saturday week. A Thursday date with Tuesday requested moves 2 - 4 =
        ' -2 days, and a Sunday date moves +2.
        Dim Actual As DayOfWeek = WeekDate.DayOfWeek
        Return WeekDate.AddDays(Day - Actual)
    End Function

    Public Function CollectionText(ByVal Text As String, ByVal Lenght As Integer, Optional ByVal sLeftText As String = Nothing) As Collection
        ' Splits Text at each line feed, wraps every piece with CutText and adds each wrapped line
        ' as its own item. For example, "ab" & vbLf & "cd" with a large Lenght gives "ab" and
        ' "cd", and an empty Text gives one empty item.
        CollectionText = New Collection
        Text = Text & vbLf
        Dim sMessage As String
        Dim pos2 As Integer = 1
        Dim nCount As Integer
        Dim Msg As String

        For n As Integer = 1 To Text.Length
            If Mid(Text, n, 1) = vbLf Then
                sMessage = Mid(Text, pos2, n - pos2 + 1)
                pos2 = n + 1
                sMessage = CutText(sMessage, Lenght, sLeftText)
                For nCount = 0 To sMessage.Split(CChar(vbLf)).Length - 1
                    Msg = CStr(sMessage.Split(CChar(vbLf)).GetValue(nCount))
                    CollectionText.Add(Msg)
                Next
            End If
        Next
    End Function
    ''' <summary>
    ''' Corta un texto de manera que no se corten palabras
    ''' </summary>
    ''' <param name="Text">Texto a cortar</param>
    ''' <param name="Lenght">Tamaño del corte</param>
    ''' <param name="sLeftText">Texto que antecede al principio cada corte</param>
    Public Function CutText(ByVal Text As String, ByVal Lenght As Integer, Optional ByVal sLeftText As String = Nothing) As String
        Dim nEnd As Integer
        Dim Part As String
        Dim pos2 As Integer
        Dim BeginWith, FinishWith As Boolean
        ' Line breaks become spaces before wrapping. sLeftText counts toward the first line's
        ' length only, because later copies are inserted after the break positions are chosen.
        Dim t As String = Text.Replace(Chr(13), " ").Replace(Chr(10), " ").Trim
        BeginWith = False
        FinishWith = False
        nEnd = 0

        t = sLeftText & t

        If t.Length <= Lenght Then Return t
        ' Breaks fall at every positive multiple of Lenght, counted from the start of t rather
        ' than from the current line. At each break the current word is finished up to the next
        ' space, which is dropped, or through a following period, and then a line feed and
        ' sLeftText are added. With Lenght 10, "hello wonderful world" gives "hello wond", then
        ' position 10 finishes "erful" and drops the space, then "worl" is copied and position 20
        ' adds "d". The result is "hello wonderful" & vbLf & "world" & vbLf. Lenght must be
        ' positive.
        For pos2 = 0 To t.Length - 1
            If Not EsDivisible(pos2, Lenght) Then
                CutText &= t.Substring(pos2, 1)
            Else
                For nEnd = pos2 To t.Length - 1
                    If t.Substring(nEnd, 1) = " " Then Exit For
                    If nEnd + 1 < t.Length Then
                        If t.Substring(nEnd + 1, 1) = "." Then
                            CutText &= t.Substring(nEnd, 2)
                            pos2 += 1
                            Exit For
                        End If
                    End If
                    CutText &= t.Substring(nEnd, 1)
                    pos2 += 1
                Next
                CutText &= vbLf & sLeftText
            End If
        Next


    End Function
    ''' <summary>
    ''' True only for positive multiples of Num2. Zero is excluded so that no break is made before
    ''' the first character.
    ''' </summary>
    Private Function EsDivisible(ByVal Num1 As Integer, ByVal Num2 As Integer) As Boolean
        If Num1 = 0 Then Return False
        If Num1 Mod Num2 = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "LViewOrder"
    ''' <summary>
    ''' Header of the last sorted column, shared by every ListView passed to LViewOrder. Its text
    ''' carries a two-character arrow prefix that the next call removes.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Sorts LView by Column and marks the header with "&lt; " for ascending or "&gt; " for
    ''' descending. An explicit Order wins. Otherwise, clicking the same column again flips the
    ''' direction read from its prefix, and any other column starts ascending.
    ''' </summary>
    Public Sub LViewOrder(ByRef LView As ListView, ByVal Column As Integer, Optional ByVal ColumnType As ListViewColumnSort.TipoCompare = ListViewColumnSort.TipoCompare.Cadena, Optional ByVal Order As SortOrder = SortOrder.None)
        Dim Sort As SortOrder
        Dim ListViewComparerNumber As New ListViewColumnSort
        Dim newColumn As ColumnHeader = LView.Columns.Item(Column)
        LView.BeginUpdate()

        ' Determine whether the column is the same as the last column clicked.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            If Order <> SortOrder.None Then
                Sort = Order
            Else : Sort = SortOrder.Ascending
            End If
        Else ' See if this is the same column.
            ' This column exists. Determine what kind of sort to do.

            If Order <> SortOrder.None Then
                Sort = Order
            ElseIf newColumn.Equals(m_SortingColumn) Then

                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("< ") Then
                    Sort = SortOrder.Descending
                Else
                    Sort = SortOrder.Ascending
                End If

            Else

                ' New column. Sort ascending.
                Sort = SortOrder.Ascending

                ' Remove arrow from previous column.
            End If

            ' Strips the old prefix before the new one is added, so a header never accumulates
            ' arrows. This relies on every remembered header having been prefixed by this method.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' Display a sort arrow and perform the sort.
        m_SortingColumn = newColumn
        If Sort = SortOrder.Ascending Then _
            m_SortingColumn.Text = "< " & m_SortingColumn.Text _
        Else m_SortingColumn.Text = "> " & m_SortingColumn.Text

        ' Number and date columns use ListViewColumnSort, which parses the cell text; string
        ' columns use ListViewComparer and an explicit Sort.
        If ColumnType <> ListViewColumnSort.TipoCompare.Cadena Then
            ListViewComparerNumber.Sorting = Sort
            LView.Sorting = ListViewComparerNumber.Sorting
            ListViewComparerNumber.ColumnIndex = Column
            ListViewComparerNumber.CompararPor = ColumnType
            LView.ListViewItemSorter = ListViewComparerNumber
        Else
            LView.ListViewItemSorter = New ListViewComparer(Column, Sort)
            LView.Sort()
        End If
        LView.EndUpdate()
    End Sub

#End Region
    Public Sub Culture()
        OldCultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        NewCultureInfo = New CultureInfo("en-US")
        ' Both date patterns become day/month/year while number formatting stays en-US, so
        ' Date.Parse in ListViewColumnSort reads dates in that order.
        NewCultureInfo.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        NewCultureInfo.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"

        Application.CurrentCulture = NewCultureInfo
        Threading.Thread.CurrentThread.CurrentUICulture = NewCultureInfo
        Threading.Thread.CurrentThread.CurrentCulture = NewCultureInfo
        Application.DoEvents()
    End Sub
    Public Sub LoadImages()
        Dim imgs As New Images
        img = imgs.imgs
    End Sub
    Public Function SimpleVersion() As String
        Dim Version As String = System.Windows.Forms.Application.ProductVersion
        SimpleVersion = Nothing

        Dim nCount As Integer = 0

        For n As Integer = 1 To Version.Length
            If Mid(Version, n, 1) = "." Then nCount += 1
            If nCount = 2 Then
                SimpleVersion = Mid(Version, 1, n - 1)
                Exit Function
            End If
        Next

    End Function
    Public Function DayName(ByVal DayOfWeek As DayOfWeek, Optional ByVal bComplete As Boolean = False) As String
        If Not bComplete Then
            Select Case DayOfWeek
                Case DayOfWeek.Monday : Return "L"
                Case DayOfWeek.Tuesday : Return "K"
                Case DayOfWeek.Wednesday : Return "M"
                Case DayOfWeek.Thursday : Return "J"
                Case DayOfWeek.Friday : Return "V"
                Case DayOfWeek.Saturday : Return "S"
                Case DayOfWeek.Sunday : Return "D"
            End Select
        Else
            Select Case DayOfWeek
                Case DayOfWeek.Monday : Return "Lunes"
                Case DayOfWeek.Tuesday : Return "Martes"
                Case DayOfWeek.Wednesday : Return "Miércoles"
                Case DayOfWeek.Thursday : Return "Jueves"
                Case DayOfWeek.Friday : Return "Viernes"
                Case DayOfWeek.Saturday : Return "Sábado"
                Case DayOfWeek.Sunday : Return "Domingo"
            End Select
        End If
    End Function
    Public Function LoadImg(ByVal Pic As eImage) As Image
        On Error GoTo ErrorHandler
        ' Return leaves before the ErrorHandler label, so the message boxes and the fallback to
        ' image 1 run only when the lookup fails.
        Return img.Images.Item(Pic)
ErrorHandler:
        MsgBox("LoadImg" & vbLf & Err.Description & " " & Pic.ToString)
        If img Is Nothing Then MsgBox("Img is nothing" & vbLf & Pic.ToString)
        Return img.Images.Item(1)
    End Function
    Public Function SelectPrinter() As String
        Dim pform As New frmListado

        pform.TopMost = True
        ' Lists the installed printers as ID and NAME attributes. The dialog's choice comes back
        ' as "ID - NAME", which LoadID and LoadText split apart.
        pform.xmlListaValores = xmlPrinters()
        pform.sAttId = "ID"
        pform.sAttDetalle = "NAME"
        pform.ShowDialog()
        If pform.sValorId <> Nothing Then SelectPrinter = pform.sValorId & " - " & pform.sValorText
        pform.Dispose()

    End Function
    Private Function xmlPrinters() As XmlElement
        Dim printer_name As String
        Dim xmlIn As New XmlDocument
        Dim n As Integer = 0
        Dim pd As New Print

        Dim newXML As XmlElement
        xmlIn.AppendChild(xmlIn.CreateElement("PRINTERS"))
        For Each printer_name In pd.InstalledPrinters
            n += 1
            newXML = xmlIn.CreateElement("PRINTER")
            newXML.SetAttribute("ID", n.ToString)
            newXML.SetAttribute("NAME", printer_name.ToUpper)
            xmlIn.DocumentElement.AppendChild(newXML)
        Next
        xmlPrinters = xmlIn.DocumentElement
    End Function
    Public Function LoadID(ByVal Cadena As String) As String
        On Error Resume Next
        Dim n As Integer
        Dim s As String
        Dim Result_String As String
        ' Blank input returns Nothing. Otherwise the result is every character before the first
        ' space, hyphen or line feed, so "12 - PRINTER" gives "12".
        If Len(Trim(Cadena)) = 0 Then Return Nothing

        Result_String = Nothing
        For n = 1 To Len(Cadena)
            If (Mid(Cadena, n, 1) <> " ") And (Mid(Cadena, n, 1) <> "-") And (Mid(Cadena, n, 1) <> vbLf) Then
                Result_String = Result_String & Mid(Cadena, n, 1)
            Else
                LoadID = Result_String
                Exit Function
            End If
        Next
        LoadID = Result_String
    End Function

    Public Function LoadText(ByVal Cadena As String) As String
        Dim n As Integer
        Dim s As String
        Dim Result_String As String
        ' Scans from the end back to the last hyphen and returns what follows it, trimmed, so "12
        ' - PRINTER" gives "PRINTER". Text without a hyphen is returned whole and trimmed, and a
        ' name containing a hyphen comes back only from its last hyphen on.
        For n = Len(Cadena) To 1 Step -1
            If (Mid(Cadena, n, 1) <> "-") Then
                Result_String = CStr(Mid(Cadena, n, 1)) & Result_String
            Else
                Return Trim(Result_String)
            End If
        Next
        Return Trim(Result_String)
    End Function
    Private fWait As frmWait
    Public Sub InitWait()
        ' Each InitWait must be paired with one CloseWait. InitWait must come first, because the
        ' Wait overloads use fWait without creating it.
        If fWait Is Nothing Then fWait = New frmWait
        nWait += 1
    End Sub
    Public Sub Wait()
        Wait(Nothing, eWaitType.eClock)
    End Sub
    Public Sub Wait(ByVal Message As String)
        Wait(Message, eWaitType.eClock)
    End Sub
    Public Sub Wait(ByVal Type As eWaitType)
        Wait(Nothing, Type)
    End Sub
    Public Sub CloseWait()
        nWait -= 1
        If nWait <= 0 Then
            Try
                fWait.Dispose()
                fWait = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Enum eWaitType
        eClock = 1
        ePrint = 2
        eIni = 3
    End Enum
    Public Sub Wait(ByVal Message As String, ByVal Type As eWaitType)
        fWait.Message = Message
        fWait.WaitType = Type
        fWait.Show()
        Application.DoEvents()
    End Sub

    Public Function ImprimirAsignacion(ByVal Fecha As Date, ByVal NumAsignacion As String, ByVal Sala As Integer, ByVal NombreEstudiante As String, ByVal NombreAyudante As String, ByVal Fuente As String, ByVal Titulo As String, ByVal MarcoCircunstancias As Integer, ByVal AspectoOratoria As Integer, Optional ByVal Mensaje As String = Nothing, Optional ByVal bVisita As Boolean = False) As Boolean

        Dim pr As New Print
        ' Requires an exact, case-insensitive name match. If that fails, the user may continue
        ' with the current default printer, while No, the default button, cancels and returns
        ' False.
        If pr.SelectPrinter(sPrinterName, False) = False Then
            If MessageBox.Show("No ha sido posible encontrar la impresora llamada '" & sPrinterName & "'." & vbLf & "¿Desea utilizar la impresora por defecto para la impresión?", "Impresión", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
        End If

        Try
            ' The size must be set before the first AddText, which creates the bitmap from it.
            pr.Height = 410 + nFixY
            pr.Width = 600 + nFixX
            If AspectoOratoria > 0 Then
                ' Numeric arguments are converted implicitly to the String that AddText expects,
                ' and zero or negative values are not printed.
                pr.AddText(Print.Fields.AspectoOratoria, AspectoOratoria)
            End If


            Dim FechaPrint As Date
            If bVisita Then
                FechaPrint = NearWeekDay(Fecha, dSchoolVisitDay)
            Else : FechaPrint = Fecha
            End If

            pr.AddText(Print.Fields.Fecha, dormevan.Library.modFunction.MonthName(FechaPrint.Month) & " " & FechaPrint.Day.ToString())
            pr.AddText(Print.Fields.Fuente, Fuente)
            If MarcoCircunstancias > 0 Then
                pr.AddText(Print.Fields.MarcoCircunstancias, MarcoCircunstancias)
                If MarcoCircunstancias > 30 Then
                    Dim text2 As String
                    pr.AddText(Print.Fields.Mensaje2, "Marco: " & MarcoCircunstancias.ToString.Trim & " -> " & text2)
                End If
            End If
            pr.AddText(Print.Fields.Mensaje, Mensaje)
            pr.AddText(Print.Fields.NombreAyudante, NombreAyudante)
            pr.AddText(Print.Fields.NombreEstudiante, NombreEstudiante)
            pr.AddText(Print.Fields.NumAsignacion, NumAsignacion)
            ' AddText prints rooms 1 to 3 as an X in that room's own box, and higher rooms as the
            ' number.
            pr.AddText(Print.Fields.Sala, Sala)
            pr.AddText(Print.Fields.Titulo, Titulo)
            ' True means only that the page was sent to the print system; any exception while
            ' drawing or printing yields False.
            pr.Print()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
