' Provides ListView helpers for sorting by a clicked column, auto-sizing columns and tinting
' alternate rows, plus color-picker wrappers that delegate to ShowColorPicker. Sorting keeps its
' state in m_SortingColumn between calls: each call strips the "< " or "> " prefix from the last
' sorted header, picks a direction and prefixes the new header. The row-striping overload that
' takes a color stores it in _RowColor, and the other overload reads it, so the color persists for
' later calls on the same instance.
Imports melteLix.Funciones
Public Class dormevanFunctions

#Region "ListView"
#Region "ColumnsOrdering"
''' <summary>
''' One field per instance, whichever ListView is passed; its header text always carries a
''' two-character prefix added below, which the next LViewOrder call removes with Substring(2).
''' </summary>
Private m_SortingColumn As ColumnHeader

''' <summary>
''' Opens the picker starting from white.
''' </summary>
Public Function fShowColorPicker() As System.Drawing.Color
    Return ShowColorPicker(Color.White)
End Function
Public Function fShowColorPicker(ByVal color As Color) As System.Drawing.Color
    Return ShowColorPicker(color)
End Function

#Region "Ordering"
''' <summary>
''' An explicit Order always wins; with SortOrder.None, a repeat click on the same header toggles
''' direction and any other header sorts ascending.
''' </summary>
Public Sub LViewOrder(ByRef LView As ListView, ByVal Column As Integer, _
    Optional ByVal ColumnType As ListViewColumnSort.TipoCompare = ListViewColumnSort.TipoCompare.Cadena, _
    Optional ByVal Order As SortOrder = SortOrder.None)

    Dim sort_order As System.Windows.Forms.SortOrder

    Dim lvSorting As ListViewColumnSort = New ListViewColumnSort
    Dim new_sorting_column As ColumnHeader = LView.Columns(Column)

    LView.BeginUpdate()

    ' Determine what the last sort order was and change it.
    If m_SortingColumn Is Nothing Then
        ' New column. Sort ascending.
        If Order <> Windows.Forms.SortOrder.None Then
            sort_order = Order
        Else
            sort_order = SortOrder.Ascending
        End If
    Else
        ' See if this is the same column.
        If Order <> Windows.Forms.SortOrder.None Then
            sort_order = Order
        ElseIf new_sorting_column.Equals(m_SortingColumn) Then
            ' Same column. Switch the sort order.
            If m_SortingColumn.Text.StartsWith("< ") Then
                ' The "< " prefix marks the current ascending sort, so the toggle goes descending.
                ' For example, a header reading "< Name" becomes "> Name".
                sort_order = SortOrder.Descending
            Else
                sort_order = SortOrder.Ascending
            End If
        Else
            ' New column. Sort ascending.
            sort_order = System.Windows.Forms.SortOrder.Ascending
        End If

        ' Remove the old sort indicator.
        m_SortingColumn.Text = _
            m_SortingColumn.Text.Substring(2)
    End If

    ' Display the new sort order.
    m_SortingColumn = new_sorting_column
    ' The prefix is the only record of direction, which the toggle above reads back on the next
    ' call.
    If sort_order = SortOrder.Ascending Then
        m_SortingColumn.Text = "< " & m_SortingColumn.Text
    Else
        m_SortingColumn.Text = "> " & m_SortingColumn.Text
    End If


    ' Create a comparer.
    If ColumnType <> ListViewColumnSort.TipoCompare.Cadena Then
        ' Non-string column types are configured on ListViewColumnSort; this branch makes no
        ' explicit Sort call, unlike the string branch.
        lvSorting.Sorting = sort_order
        LView.Sorting = lvSorting.Sorting
        lvSorting.ColumnIndex = Column
        lvSorting.CompararPor = ColumnType
        LView.ListViewItemSorter = lvSorting
    Else
        ' String columns use ListViewComparer with the column index and order, followed by an
        ' explicit Sort.
        LView.ListViewItemSorter = _
            New ListViewComparer(Column, sort_order)
        ' Sort.
        LView.Sort()
    End If

    LView.EndUpdate()

End Sub

#End Region
#End Region
#End Region

#Region "RowStriping"

''' <summary>
''' A width of -2 makes the ListView fit the column to its contents and header. Given an index, only
''' that column is resized and GoTo skips the loop. Otherwise only columns with a positive width are
''' resized, so zero-width columns stay hidden. Any exception is swallowed and EndUpdate still runs.
''' </summary>
Public Sub LViewColumnAutoSize(ByVal lView As ListView, Optional ByVal ColumnIndex As Object = Nothing)

    lView.BeginUpdate()

    Try

        If ColumnIndex IsNot Nothing Then
            lView.Columns(CInt(ColumnIndex)).Width = -2
            GoTo LViewResizeColumns_End
        End If

        For i As Integer = 0 To lView.Columns.Count - 1
            If lView.Columns(i).Width > 0 Then
                lView.Columns(i).Width = -2
            End If
        Next

    Catch

    End Try

LViewResizeColumns_End:

    lView.EndUpdate()
End Sub

Public Sub AlternateRowColors(ByRef lView As ListView, ByVal RowColor As System.Drawing.Color, Optional ByVal bIsDifSubItemStyle As Boolean = False)

    _RowColor = RowColor
    AlternateRowColors(lView, bIsDifSubItemStyle)

End Sub

''' <summary>
''' Stripe color used when no color is passed.
''' </summary>
Private _RowColor As System.Drawing.Color = System.Drawing.Color.LightCyan

''' <summary>
''' Does nothing on an empty list.
''' </summary>
Public Sub AlternateRowColors(ByRef lView As ListView, Optional ByVal bIsDifSubItemStyle As Boolean = False)

    If lView.Items.Count = 0 Then Exit Sub

    lView.BeginUpdate()

    Dim iRow As Integer


    If bIsDifSubItemStyle Then

        Dim totSubItems As Integer

        Try
            ' The subitem count is read from the second row and applied to every row; with fewer
            ' than two rows it stays 0.
            totSubItems = lView.Items(1).SubItems.Count - 1
        Catch ex As Exception

        End Try

        ' Odd rows get _RowColor and even rows get Window. For example, with 5 items, rows 1 and 3
        ' are tinted and rows 0, 2 and 4 are plain, with row 0 cleared on the first pass.
        For iRow = 1 To lView.Items.Count - 1 Step 2
            For iCol As Integer = 0 To totSubItems
                Try
                    lView.Items(iRow).SubItems(iCol).BackColor = _RowColor
                    If iRow + 1 < lView.Items.Count Then
                        lView.Items(iRow + 1).SubItems(iCol).BackColor = Drawing.SystemColors.Window
                    End If
                    If iRow = 1 Then
                        lView.Items(0).SubItems(iCol).BackColor = Drawing.SystemColors.Window
                    End If
                Catch ex As Exception

                End Try
            Next
        Next
    Else
        ' This mode tints even rows instead. For example, with 3 items, iRow 0 tints row 0 and
        ' clears row 1, and iRow 2 tints row 2; touching row 3 throws and is swallowed.
        For iRow = 0 To lView.Items.Count Step 2
            Try
                ' Makes the item BackColor cover the whole row, including subitems.
                lView.Items(iRow).UseItemStyleForSubItems = True
                lView.Items(iRow).BackColor = _RowColor
                lView.Items(iRow + 1).BackColor = Drawing.SystemColors.Window
            Catch

            End Try
        Next
    End If

    lView.Refresh()

    lView.EndUpdate()

End Sub
#End Region

End Class
