''' <summary>
''' Orders ListView rows by the text of one subitem column, for use as a list's item sorter.
''' CompararPor decides whether that text is read as a date, a decimal number or plain text. Sorting
''' sets the direction by swapping the signs returned for "less" and "greater". Text that fails to
''' parse falls back to a case-insensitive string comparison.
''' </summary>
Public Class ListViewColumnSort
    Implements System.Collections.IComparer
    Public CompararPor As TipoCompare
    Public ColumnIndex As Integer
    Public Sorting As System.Windows.Forms.SortOrder
    ''' <summary>
    ''' Several members are aliases: Texto and Text equal Cadena, and FechaAlt and dNumChars equal
    ''' Fecha, so choosing one of them gives the same comparison as its base value.
    ''' </summary>
    Public Enum TipoCompare
        Cadena
        Numero
        Fecha
        Texto = Cadena ' names School's lists use
        Text = Cadena
        FechaAlt = Fecha
        dNumChars = Fecha ' frmPrintPCalificar's date column
    End Enum
#Region " Métodos generales "
    Public Sub New()
        Me.ColumnIndex = 0
        Me.Sorting = SortOrder.Ascending
    End Sub
    Public Sub New(ByVal columna As Integer)
        Me.ColumnIndex = 0
        Me.Sorting = SortOrder.Ascending
        Me.ColumnIndex = columna
    End Sub
#End Region
#Region " implementación de IComparer "
    Public Overridable Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim res As Integer
        Dim UnoDecremento As Integer = -1
        Dim UnoIncremento As Integer = 1
        ' With SortOrder.None every pair compares equal, and no subitem is read.
        If Me.Sorting = SortOrder.None Then Return 0
        Dim itemId As String
        Dim itemId1 As String
        Try
            itemId = CType(a, ListViewItem).SubItems(Me.ColumnIndex).Text
            itemId1 = CType(b, ListViewItem).SubItems(Me.ColumnIndex).Text
        Catch ex As Exception

        End Try
        ' Descending swaps the two signs, so the same comparison puts the larger values first.
        If Me.Sorting = SortOrder.Descending Then
            UnoDecremento = 1
            UnoIncremento = -1
        End If
        Select Case Me.CompararPor
            Case TipoCompare.Fecha
                Try
                    Dim Fecha_Uno As Date = Date.Parse(itemId)
                    Dim Fecha_Dos As Date = Date.Parse(itemId1)
                    If Fecha_Uno < Fecha_Dos Then
                        Return UnoDecremento
                    ElseIf Fecha_Uno = Fecha_Dos Then
                        Return 0
                    Else
                        Return UnoIncremento
                    End If
                Catch
                    Return (String.Compare(itemId, itemId1, True) * UnoIncremento)
                End Try
            ' Example, ascending: "10" against "9" parses to 10 and 9, so the method returns
            ' UnoIncremento = 1 and sorts "10" after "9", where a text comparison would put it
            ' first.
            Case TipoCompare.Numero
                Try
                    Dim UnoNumero As Decimal = Decimal.Parse(itemId)
                    Dim DosNumero As Decimal = Decimal.Parse(itemId1)
                    If UnoNumero < DosNumero Then
                        Return UnoDecremento
                    ElseIf UnoNumero = DosNumero Then
                        Return 0
                    Else
                        Return UnoIncremento
                    End If
                Catch
                    Return (String.Compare(itemId, itemId1, True) * UnoIncremento)
                End Try
            Case Else
                Return (String.Compare(itemId, itemId1, True) * UnoIncremento)
        End Select
        Return res
    End Function
#End Region
End Class
