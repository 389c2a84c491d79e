' Helpers for WinForms ListView display, XML record lists, Spanish date text and a shared wait
' form. ListView sorting keeps the active sort column in a shared module field and marks its
' header text with a "< " or "> " prefix, which the next sort call reads and strips.
' ChangeToEnglish saves the thread cultures into shared fields that its False call restores, so
' calls must be paired. The wait form is reference-counted: InitWait creates it and counts up, the
' Wait overloads show it, and CloseWait disposes it only when the count reaches zero.
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports dormevan.Library.clsCommon.rc
Imports System.Drawing.Printing
Imports System.Globalization
Imports melteLix

Partial Public Module modFunction


    Public Sub AjustaColumnas(ByVal LV As dormevanListView, Optional ByVal ColumnaNoVisible As String = Nothing, Optional ByVal bUpdate As Boolean = True, Optional ByVal MaxWidth As Integer = 0, Optional ByVal ColDerecha As String = Nothing)

        ' Comparing a string with Nothing by <> also treats an empty string as Nothing, so an
        ' empty filter turns the feature off. Upper-casing the filter and the header makes the
        ' match case-insensitive.
        If ColumnaNoVisible <> Nothing Then ColumnaNoVisible = ColumnaNoVisible.Trim.ToUpper
        If ColDerecha <> Nothing Then ColDerecha = ColDerecha.Trim.ToUpper

        Dim Col As ColumnHeader
        Application.DoEvents()
        If bUpdate Then LV.BeginUpdate()
        Try
            For Each Col In LV.Columns

                ' A header matches if it contains the filter anywhere. Like is used, so characters
                ' such as * or ? in the filter act as wildcards. Width 0 hides the column, and -2
                ' sizes it to fit its header and contents.
                If ColumnaNoVisible <> Nothing AndAlso Col.Text.ToUpper Like "*" & ColumnaNoVisible & "*" Then
                    Col.Width = 0
                Else
                    Col.Width = -2
                End If

                If ColDerecha <> Nothing AndAlso Col.Text.ToUpper Like "*" & ColDerecha & "*" Then
                    Col.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                End If

            Next Col
            LV.Refresh()
        Catch ex As Exception
            ' The error is shown but not rethrown, so the EndUpdate below still runs and the list
            ' is not left frozen.
            MsgBox(ex.Message)
        End Try
        Application.DoEvents()
        If bUpdate Then LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Header text is the sort indicator. For example, a first click on "Name" gives "&lt; Name"
    ''' ascending. A second click on it sees "&lt; " and sorts descending as "&gt; Name". Clicking
    ''' another column strips the old prefix and starts that column ascending. An explicit Order
    ''' overrides the toggle.
    ''' </summary>
    Public Sub LViewOrder(ByRef LView As ListView, ByVal Column As Integer, Optional ByVal ColumnType As ListViewColumnSort.TipoCompare = ListViewColumnSort.TipoCompare.Cadena, Optional ByVal Order As SortOrder = SortOrder.None)
        Dim lvcs As New ListViewColumnSort()
        Dim clickedCol As ColumnHeader = LView.Columns(Column)

        LView.BeginUpdate()

        Dim iSortOrder As SortOrder
        If m_SortingColumn Is Nothing Then
            If Order <> SortOrder.None Then
                iSortOrder = Order
            Else
                iSortOrder = SortOrder.Ascending
            End If
        Else
            If Order <> SortOrder.None Then
                iSortOrder = Order
            ElseIf clickedCol.Equals(m_SortingColumn) Then
                If m_SortingColumn.Text.StartsWith("< ") Then
                    iSortOrder = SortOrder.Descending
                Else
                    iSortOrder = SortOrder.Ascending
                End If
            Else
                iSortOrder = SortOrder.Ascending
            End If
            ' The previous column always has a two-character prefix because this method added it.
            ' Stripping it before the new prefix is added keeps a re-clicked column from
            ' collecting "< < ".
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        m_SortingColumn = clickedCol

        If iSortOrder = SortOrder.Ascending Then
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        End If

        ' Typed comparisons go through ListViewColumnSort. Assigning it as ListViewItemSorter is
        ' what triggers the sort. Plain text uses ListViewComparer and then calls Sort explicitly.
        If ColumnType <> ListViewColumnSort.TipoCompare.Cadena Then
            lvcs.Sorting = iSortOrder
            LView.Sorting = lvcs.Sorting
            lvcs.ColumnIndex = Column
            lvcs.CompararPor = ColumnType
            LView.ListViewItemSorter = lvcs
        Else
            LView.ListViewItemSorter = New ListViewComparer(Column, iSortOrder)
            LView.Sort()
        End If

        LView.EndUpdate()

    End Sub

    ''' <summary>
    ''' With no Column, only columns wider than 0 are auto-sized, so columns hidden by
    ''' AjustaColumnas stay hidden. An invalid index is swallowed by the empty Catch, and EndUpdate
    ''' still runs.
    ''' </summary>
    Public Sub LViewColumnAutoSize(ByVal LView As ListView, Optional ByVal Column As Object = Nothing)
        LView.BeginUpdate()
        Try
            If Not Column Is Nothing Then
                LView.Columns(CInt(Column)).Width = -2
            Else
                Dim i As Integer
                For i = 0 To LView.Columns.Count - 1
                    If LView.Columns(i).Width > 0 Then LView.Columns(i).Width = -2
                Next i
            End If
        Catch
        End Try
        LView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Returns one more than the largest IdAttribute among the direct children. For example,
    ''' children with IDs 3, 7 and 5 give "8", and an element with no children gives "1". Attribute
    ''' strings are converted to numbers by late binding for the comparison.
    ''' </summary>
    Public Function NewID(ByVal xmlList As Xml.XmlElement, _
                          ByVal IdAttribute As String) As String
        Dim nID As Integer = 0
        Dim Node As Xml.XmlElement

        If xmlList.ChildNodes.Count > 0 Then
            Node = xmlList.FirstChild
            nID = Node.GetAttribute(IdAttribute)
            For Each Node In xmlList.ChildNodes
                If Node.GetAttribute(IdAttribute) > nID Then nID = Node.GetAttribute(IdAttribute)
            Next
        End If
        nID += 1
        ' Str puts a leading space before non-negative numbers, and Trim removes it.
        Return Trim(Str(nID))
    End Function

    Public Function NewIDMultiple(ByVal xmlList As Xml.XmlElement, _
                          ByVal IdAttribute As String, ByVal Id2Att As String, ByVal Id2Value As String) As String
        Dim nID As Integer = 0
        Dim Node As Xml.XmlElement

        ' The XPath keeps only child elements whose Id2Att equals Id2Value. IDs are then numbered
        ' separately within that group, and an empty group starts at "1". The values are joined
        ' into the expression unescaped, so a value that contains a quote breaks the query.
        If xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "']").Count > 0 Then
            Node = xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "']").Item(0)
            nID = Node.GetAttribute(IdAttribute)
            For Each Node In xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "']")
                If Node.GetAttribute(IdAttribute) > nID Then nID = Node.GetAttribute(IdAttribute)
            Next
        End If
        nID += 1
        Return Trim(Str(nID))
    End Function

    Public Function NewIDMultiple(ByVal xmlList As Xml.XmlElement, _
                          ByVal IdAttribute As String, _
                          ByVal Id2Att As String, _
                          ByVal Id2Value As String, _
                          ByVal Id3Att As String, _
                          ByVal Id3Value As String) As String
        Dim nID As Integer = 0
        Dim Node As Xml.XmlElement

        ' The same as the two-key overload, except that children must match both attribute values
        ' before their IDs count toward the maximum.
        If xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "' and @" & Id3Att & "='" & Id3Value & "']").Count > 0 Then
            Node = xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "' and @" & Id3Att & "='" & Id3Value & "']").Item(0)
            nID = Node.GetAttribute(IdAttribute)
            For Each Node In xmlList.SelectNodes("*[@" & Id2Att & "='" & Id2Value & "' and @" & Id3Att & "='" & Id3Value & "']")
                If Node.GetAttribute(IdAttribute) > nID Then nID = Node.GetAttribute(IdAttribute)
            Next
        End If
        nID += 1
        Return Trim(Str(nID))
    End Function

    ''' <summary>
    ''' On failure the error is shown and the image at index 1 is returned as a fallback. If the
    ''' shared image list itself is missing, Nothing is returned instead.
    ''' </summary>
    Public Function LoadImg(ByVal Pic As eImage) As System.Drawing.Image
        On Error GoTo ErrorImg
        LoadImg = img.Images(Pic)
        Exit Function
ErrorImg:
        MsgBox("LoadImg" & vbLf & Err.Description & " " & Pic.ToString)

        If img Is Nothing Then
            MsgBox("Img is nothing" & vbLf & Pic.ToString)
            Return Nothing
        End If

        Return img.Images(1)

    End Function

    ''' <summary>
    ''' The culture is switched so CDate reads the string as day/month/year. Finally restores the
    ''' caller's culture even when parsing fails. For example, day 5 of month 1 falling on a Monday
    ''' gives "Lunes 5 de Enero".
    ''' </summary>
    Public Function Fecha(ByVal sFecha As String) As String
        ChangeToEnglish()
        Try
            Dim dDate As Date = CDate(sFecha)
            Fecha = DayName(dDate.DayOfWeek, True) & " " & dDate.Day.ToString & " de " & MonthName(dDate.Month, True)
        Finally
            ChangeToEnglish(False)
        End Try
    End Function

    ''' <summary>
    ''' The True call saves the current cultures into shared fields and then installs en-US with a
    ''' dd/MM/yyyy pattern. A second True call before False overwrites the saved values, so the
    ''' original culture would be lost.
    ''' </summary>
    Public Sub ChangeToEnglish(Optional ByVal bChange As Boolean = True)
        If bChange Then
            culLan = Threading.Thread.CurrentThread.CurrentCulture
            culLanUI = Threading.Thread.CurrentThread.CurrentUICulture
            Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")
            Threading.Thread.CurrentThread.CurrentUICulture = Threading.Thread.CurrentThread.CurrentCulture
            ' CreateSpecificCulture returns a writable culture object, so its date patterns can be
            ' changed here.
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"

        Else
            ' Each culture is restored from its own saved value.
            Threading.Thread.CurrentThread.CurrentCulture = culLan
            Threading.Thread.CurrentThread.CurrentUICulture = culLanUI

        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds a PRINTERS element with one PRINTER child per name from mPrinter.InstalledPrinters.
    ''' IDs are 1-based in enumeration order, and names are upper-cased.
    ''' </summary>
    Private Function xmlPrinters() As Xml.XmlElement
        Dim xmlDoc As New Xml.XmlDocument
        Dim nID As Integer = 0
        Dim printer As Xml.XmlElement
        Dim strPrinter As String
        Dim mPrinter As New Print

        xmlDoc.AppendChild(xmlDoc.CreateElement("PRINTERS"))
        For Each strPrinter In mPrinter.InstalledPrinters
            nID += 1
            printer = xmlDoc.CreateElement("PRINTER")
            printer.SetAttribute("ID", nID.ToString)
            printer.SetAttribute("NAME", strPrinter.ToUpper)
            xmlDoc.DocumentElement.AppendChild(printer)
        Next

        Return xmlDoc.DocumentElement

    End Function

    Private Function xmlDays() As Xml.XmlElement
        Dim xmlDoc As New Xml.XmlDocument
        Dim OneDay As Xml.XmlElement

        xmlDoc.AppendChild(xmlDoc.CreateElement("DIAS"))
        ' IDs 0 to 6 follow DayOfWeek numbering, which starts at Sunday = 0, so an ID can be cast
        ' back to DayOfWeek.
        For i As Integer = 0 To 6
            OneDay = xmlDoc.CreateElement("DIA")
            OneDay.SetAttribute("ID", i.ToString)
            OneDay.SetAttribute("NAME", DayName(CType(i, System.DayOfWeek), True))
            xmlDoc.DocumentElement.AppendChild(OneDay)
        Next
        Return xmlDoc.DocumentElement
    End Function

    ''' <summary>
    ''' Moves within the same Sunday-to-Saturday week. For example, from a Wednesday (3) asking for
    ''' Monday (1) adds -2 days, and from a Saturday asking for Sunday adds -6.
    ''' </summary>
    Public Function NearWeekDay(ByVal WeekDate As Date, ByVal Day As DayOfWeek) As DateTime
        Dim CurrDay As DayOfWeek = WeekDate.DayOfWeek
        Return WeekDate.AddDays(CType(Day, Integer) - CType(CurrDay, Integer))
    End Function

    Public Function DayName(ByVal DayOfWeek As System.DayOfWeek, Optional ByVal bComplete As Boolean = False) As String
        Dim re As String

        If bComplete Then
            Select Case DayOfWeek
                Case DayOfWeek.Monday
                    Return "Lunes"
                Case DayOfWeek.Tuesday
                    Return "Martes"
                Case DayOfWeek.Wednesday
                    Return "Miércoles"
                Case DayOfWeek.Thursday
                    Return "Jueves"
                Case DayOfWeek.Friday
                    Return "Viernes"
                Case DayOfWeek.Saturday
                    Return "Sábado"
                Case DayOfWeek.Sunday
                    Return "Domingo"
            End Select
        Else
            ' Single-letter codes use K for Tuesday and M for Wednesday so the two days stay
            ' distinct. A value outside the enum falls through and returns re, which is Nothing.
            Select Case DayOfWeek
                Case DayOfWeek.Monday
                    Return "L"
                Case DayOfWeek.Tuesday
                    Return "K"
                Case DayOfWeek.Wednesday
                    Return "M"
                Case DayOfWeek.Thursday
                    Return "J"
                Case DayOfWeek.Friday
                    Return "V"
                Case DayOfWeek.Saturday
                    Return "S"
                Case DayOfWeek.Sunday
                    Return "D"
            End Select
        End If

        Return re

    End Function

    ''' <summary>
    ''' Month must be 1 to 12. Any other value returns Nothing, in either the full or the short
    ''' form.
    ''' </summary>
    Public Function MonthName(ByVal Month As Integer, _
                          Optional ByVal bComplete As Boolean = False) As String
        If bComplete Then
            Select Case Month
                Case 1
                    Return "Enero"
                Case 2
                    Return "Febrero"
                Case 3
                    Return "Marzo"
                Case 4
                    Return "Abril"
                Case 5
                    Return "Mayo"
                Case 6
                    Return "Junio"
                Case 7
                    Return "Julio"
                Case 8
                    Return "Agosto"
                Case 9
                    Return "Septiembre"
                Case 10
                    Return "Octubre"
                Case 11
                    Return "Noviembre"
                Case 12
                    Return "Diciembre"
                Case Else
                    Return Nothing
            End Select
        Else
            Select Case Month
                Case 1
                    Return "Ene"
                Case 2
                    Return "Feb"
                Case 3
                    Return "Mar"
                Case 4
                    Return "Abr"
                Case 5
                    Return "May"
                Case 6
                    Return "Jun"
                Case 7
                    Return "Jul"
                Case 8
                    Return "Ago"
                Case 9
                    Return "Set"
                Case 10
                    Return "Oct"
                Case 11
                    Return "Nov"
                Case 12
                    Return "Dic"
                Case Else
                    Return Nothing
            End Select
        End If


    End Function

    ''' <summary>
    ''' Only the first three characters are compared, case-sensitively, against the short names that
    ''' MonthName returns. An unmatched name returns Nothing, which becomes 0 as an Integer.
    ''' </summary>
    Public Function MonthNumber(ByVal Month As String) As Integer
        Select Case Mid(Month, 1, 3)
            Case "Ene"
                Return 1
            Case "Feb"
                Return 2
            Case "Mar"
                Return 3
            Case "Abr"
                Return 4
            Case "May"
                Return 5
            Case "Jun"
                Return 6
            Case "Jul"
                Return 7
            Case "Ago"
                Return 8
            Case "Set"
                Return 9
            Case "Oct"
                Return 10
            Case "Nov"
                Return 11
            Case "Dic"
                Return 12
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function SimpleDate() As String
        Return SimpleDate(Now, False, False)
    End Function

    Public Function SimpleDate2() As String
        Return SimpleDate(Now, False, False)
    End Function

    ''' <summary>
    ''' Builds digits with no separators. For example, day 5 of month 3 in year Y gives "Y0305", or
    ''' "0503Y" with DMY. With WithTime, the time part comes from the current clock rather than from
    ''' dDate, as HHmmss after a space.
    ''' </summary>
    Public Function SimpleDate(ByVal dDate As Date, Optional ByVal DMY As Boolean = False, Optional ByVal WithTime As Boolean = False) As String
        Dim SDate As String = Nothing
        Dim STime As String = Nothing
        If Not DMY Then
            SDate = dDate.Year.ToString & dDate.Month.ToString.PadLeft(2, "0") & dDate.Day.ToString.PadLeft(2, "0")
        Else
            SDate = dDate.Day.ToString.PadLeft(2, "0") & dDate.Month.ToString.PadLeft(2, "0") & dDate.Year.ToString
        End If
        If WithTime Then
            Dim tNow As Date = VB.Now
            STime = tNow.Hour.ToString.PadLeft(2, "0") + tNow.Minute.ToString.PadLeft(2, "0") + tNow.Second.ToString.PadLeft(2, "0")
            Return SDate & " " & STime
        Else
            Return SDate
        End If
    End Function

    ''' <summary>
    ''' The result goes only through the ByRef Month and Year. The caller must preset Year, because
    ''' it is only decremented. For example, month 3 minus 3 gives 12 and Year-1, and month 5 minus
    ''' 2 gives 3. A Total outside 1 to 11 leaves both unchanged.
    ''' </summary>
    Public Function LessMonth(ByVal dDate As Date, _
                              ByVal Total As Integer, _
                              ByRef Year As Integer, _
                              ByRef Month As Integer)
        Dim mMonth As Integer = dDate.Month
        If Total > 0 And Total < 12 Then
            If (mMonth - Total) > 0 Then
                Month = mMonth - Total
            Else
                Month = 12 + (mMonth - Total)
                If Month = 0 Or Month = 12 Then
                    Month = 12
                    Year = Year - 1
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Pads with zeros up to Lenght. For example, 7 becomes "07". Longer numbers are returned
    ''' whole, not truncated.
    ''' </summary>
    Public Function NumberSTR(ByVal Number As Integer, _
                          Optional ByVal Lenght As Integer = 2) As String
        Dim sValue As String = Number.ToString()
        Return Number.ToString.PadLeft(Lenght, "0")
    End Function

    Public Sub AlternateRowColors(ByRef lView As System.Windows.Forms.ListView, _
                                  Optional ByVal bIsDifSubItemStyle As Boolean = False)
        Dim i As Integer
        Dim c As Integer
        ' In this mode each subitem is coloured: odd rows light cyan and even rows the window
        ' colour. The column count comes from item 1, so lists with fewer than two items keep c at
        ' 0.
        If bIsDifSubItemStyle Then
            Try
                c = lView.Items.Item(1).SubItems.Count - 1
            Catch ex As Exception

            End Try

            For i = 1 To lView.Items.Count - 1 Step 2
                For col As Integer = 0 To c
                    Try
                        lView.Items(i).SubItems(col).BackColor = Color.LightCyan
                        If i + 1 <= lView.Items.Count - 1 Then
                            lView.Items(i + 1).SubItems(col).BackColor = SystemColors.Window
                        End If
                        ' Row 0 is never reached by the odd-step loop, so it is reset on the first
                        ' pass.
                        If i = 1 Then
                            lView.Items(0).SubItems(col).BackColor = SystemColors.Window
                        End If
                    Catch ex As Exception

                    End Try

                Next
            Next
        Else
            ' This mode colours even rows light cyan, the opposite parity from the subitem mode.
            ' The loop runs to Count, and indexes past the end are absorbed by the empty Catch.
            For i = 0 To lView.Items.Count Step 2
                Try
                    lView.Items.Item(i).UseItemStyleForSubItems = True
                    lView.Items.Item(i).BackColor = Color.LightCyan
                    lView.Items.Item(i + 1).BackColor = SystemColors.Window
                Catch
                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns a DAY element with one child for each date in the month that falls on dDay. Each
    ''' child carries the short date and a two-digit day number, such as "07".
    ''' </summary>
    Public Function TotalDays(ByVal dDay As DayOfWeek, _
                              ByVal Year As Integer, _
                              ByVal Month As Integer) As Xml.XmlElement
        Dim tDay As Integer = 0
        Dim Day As Date
        Dim totDays As Integer = Date.DaysInMonth(Year, Month)
        Dim newDay As Xml.XmlElement

        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.AppendChild(xmlDoc.CreateElement("DAY"))
        For i As Integer = 1 To totDays
            ' The d/M/yyyy string is parsed with the current culture. It reads day-first only when
            ' the culture's date order is day-first, as it is after ChangeToEnglish.
            Day = CDate(i.ToString.Trim & "/" & Month.ToString.Trim & "/" & Year.ToString.Trim)
            If Day.DayOfWeek = dDay Then
                newDay = xmlDoc.CreateElement("DAY")
                newDay.SetAttribute("DATE", Day.ToShortDateString)
                newDay.SetAttribute("DAY", VB.IIf(VB.Len(Day.Day.ToString) = 1, "0" & Day.Day.ToString, Day.Day.ToString))
                xmlDoc.DocumentElement.AppendChild(newDay)
            End If
        Next
        Return xmlDoc.DocumentElement
    End Function

    ''' <summary>
    ''' Returns True and the row and column under the point, or False by default when no cell is
    ''' hit. FullRowSelect is forced on briefly so GetItemAt finds the row from any column, not just
    ''' the first.
    ''' </summary>
    Public Function GetListSubItemFromPoint(ByVal lv As ListView, ByVal X As Integer, ByVal Y As Integer, Optional ByRef retRow As Integer = 0, Optional ByRef retCol As Integer = 0) As Boolean
        Dim bEmpty As Integer
        Try

            Dim i As Integer, FullRowSelect As Boolean
            Dim lvItem As ListViewItem

            FullRowSelect = lv.FullRowSelect
            If (Not FullRowSelect) Then lv.FullRowSelect = True
            ' With no items, a temporary row is added and the point's Y is moved onto it, so a
            ' column can still be found from a header or empty-area click. retRow is then -1, and
            ' Finally clears the temporary row and ends the update.
            If lv.Items.Count <= 0 And lv.Columns.Count > 0 Then
                lv.BeginUpdate()
                With lv.Items.Add(".")
                    For i = 0 To lv.Columns.Count - 1
                        .SubItems.Add("..")
                    Next
                    Y = CInt(.GetBounds(ItemBoundsPortion.Label).Y)
                End With
                lvItem = lv.GetItemAt(X, Y)
                bEmpty = -1
            Else
                lvItem = lv.GetItemAt(X, Y)
            End If
            lv.FullRowSelect = FullRowSelect

            If (lvItem Is Nothing) Then Exit Function

            Dim r As Rectangle = lvItem.GetBounds(ItemBoundsPortion.Label)
            For i = 0 To lvItem.SubItems.Count - 1
                If r.Contains(X, Y) Then
                    retRow = IIf(bEmpty = -1, -1, lvItem.Index)
                    retCol = i
                    Return True
                End If
                ' The hit rectangle starts at the first column's label and then shifts right by
                ' each column's width. For example, with widths 100 and 80, X = 130 falls in the
                ' second rectangle, which gives column 1.
                r.X += lv.Columns.Item(i).Width
                r.Width = lv.Columns.Item(i + 1).Width
            Next i
        Catch ex As Exception
        Finally
            If bEmpty = -1 Then
                lv.Items.Clear()
                lv.EndUpdate()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Cells showing "X" in the three given columns get their own colours. Turning off
    ''' UseItemStyleForSubItems is required, or subitem BackColor is ignored. Other cells keep
    ''' whatever colour they already had.
    ''' </summary>
    Public Sub ChangeAOColumnColor(ByRef LView As ListView, ByVal Lectura As Integer, ByVal Demostracion As Integer, ByVal Discurso As Integer)
        LView.BeginUpdate()
        For Each Item As ListViewItem In LView.Items
            Item.UseItemStyleForSubItems = False
            If Item.SubItems(Lectura).Text = "X" Then
                Item.SubItems(Lectura).BackColor = Color.Gold
            End If
            If Item.SubItems(Demostracion).Text = "X" Then
                Item.SubItems(Demostracion).BackColor = Color.LemonChiffon
            End If
            If Item.SubItems(Discurso).Text = "X" Then
                Item.SubItems(Discurso).BackColor = Color.DarkOrange
            End If
        Next
        LView.EndUpdate()
    End Sub

    Public Sub ChangeAOColumnColor(ByRef lvItem As ListViewItem, ByVal Lectura As Integer, ByVal Demostracion As Integer, ByVal Discurso As Integer)
        lvItem.UseItemStyleForSubItems = False
        If lvItem.SubItems(Lectura).Text = "X" Then
            lvItem.SubItems(Lectura).BackColor = Color.Gold
        End If
        If lvItem.SubItems(Demostracion).Text = "X" Then
            lvItem.SubItems(Demostracion).BackColor = Color.LemonChiffon
        End If
        If lvItem.SubItems(Discurso).Text = "X" Then
            lvItem.SubItems(Discurso).BackColor = Color.DarkOrange
        End If
    End Sub

#Region "Wait"
    ''' <summary>
    ''' WaitTime is in milliseconds, and the sleep blocks the calling thread, including the UI.
    ''' </summary>
    Public Sub Wait(ByVal WaitTime As Double)
        System.Threading.Thread.Sleep(CInt(WaitTime))
    End Sub

    ''' <summary>
    ''' Must be called before any Wait overload that shows the form. Each call must be matched by a
    ''' CloseWait, because nested callers share one form through the counter.
    ''' </summary>
    Public Sub InitWait()
        If fWait Is Nothing Then
            fWait = New frmWait
        End If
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

    ''' <summary>
    ''' The form is disposed only when the last matching CloseWait brings the count to zero or
    ''' below.
    ''' </summary>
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

    ''' <summary>
    ''' Lower-cases the text, then capitalises the first letter and each letter after a space. For
    ''' example, "hola MUNDO" becomes "Hola Mundo". Any error is swallowed, and Message is returned
    ''' as far as it had been changed.
    ''' </summary>
    Public Function TextFormat(ByVal Message As String) As String
        Try
            Dim i As Integer
            Message = Message.ToLower
            Message = Mid(Message, 1, 1).ToUpper + Mid(Message, 2, Message.Length - 1)
            For i = 2 To Message.Length
                If Mid(Message, i - 1, 1) = " " Then
                    Message = Mid(Message, 1, i - 1) + Mid(Message, i, 1).ToUpper + Mid(Message, i + 1, Message.Length)
                End If
            Next
        Catch ex As Exception

        End Try
        Return Message
    End Function

    ''' <summary>
    ''' On Error Resume Next makes this do nothing if InitWait has not created the form. DoEvents
    ''' lets the form paint before the caller starts its long-running work.
    ''' </summary>
    Public Sub Wait(ByVal Message As String, ByVal Type As eWaitType)
        On Error Resume Next
        fWait.Message = Message
        fWait.WaitType = Type
        fWait.Show()
        Application.DoEvents()
    End Sub
#End Region



End Module
