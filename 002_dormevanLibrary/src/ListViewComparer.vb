'-------------------------------------------
' Módulo:   ControlArray.vb
'-------------------------------------------

Option Explicit On
Option Strict On

''' <summary>
''' Sorts ListView items by the text of one column, using a plain culture-aware string compare.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    ' Has the comparer sort on text or a subitem.
    Private m_ColumnNumber As Integer

    ' Will the sort be ascending or descending.
    Private m_SortOrder As SortOrder

    ' Orders rows whose texts are equal, so that sorting again keeps the earlier order (the list's
    ' own sort is not stable under Mono).
    Private m_Ties As IComparer

    ' Sort on text or a subitem.
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder, Optional ByVal ties As IComparer = Nothing)
        m_Ties = ties
        ' Save the column number.
        m_ColumnNumber = column_number

        ' Save the sort order.
        m_SortOrder = sort_order
    End Sub

    ' Compare the items
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim Item_x As ListViewItem = CType(x, ListViewItem)
        Dim Item_y As ListViewItem = CType(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x As String
        ' Items with fewer subitems than the column index compare as an empty string, so they sort
        ' first when ascending.
        If Item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = Item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If Item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = Item_y.SubItems(m_ColumnNumber).Text
        End If

        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            Compare = String.Compare(string_x, string_y)
        Else
            ' Descending swaps the arguments rather than negating the result.
            Compare = String.Compare(string_y, string_x)
        End If
        If Compare = 0 AndAlso m_Ties IsNot Nothing Then Compare = m_Ties.Compare(x, y)
    End Function 'Compare
End Class
