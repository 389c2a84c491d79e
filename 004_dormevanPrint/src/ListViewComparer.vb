''' <summary>
''' Sorts ListView items by the text of one sub-item column, compared as strings. The column and the
''' direction are fixed when the comparer is built.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        On Error Resume Next
        Dim item_x As ListViewItem = x
        Dim item_y As ListViewItem = y

        ' Get the sub-item values.
        Dim string_x As String
        ' A row with too few sub-items sorts as an empty string, so in ascending order it comes
        ' before rows that have text in that column.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If
        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            Return String.Compare(string_x, string_y)
        Else
            ' Descending order swaps the arguments rather than negating the result.
            Return String.Compare(string_y, string_x)
        End If
    End Function

End Class
