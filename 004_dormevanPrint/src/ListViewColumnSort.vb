Imports System.Windows.Forms

''' <summary>
''' This class is an implementation of the 'IComparer' interface.
''' </summary>
Public Class ListViewColumnSort
    Implements IComparer

    ''' <summary>
    ''' Defaults to Cadena, the enum's zero value, so a sorter built without setting this compares
    ''' as text.
    ''' </summary>
    Public CompararPor As TipoCompare
    Public ColumnIndex As Integer = 0
    Public Sorting As SortOrder = SortOrder.Ascending

    Public Enum TipoCompare
        Cadena
        Numero
        Fecha
    End Enum

    ''' <summary>
    ''' Initializes a new instance of the <see cref="ListViewColumnSort" /> class.
    ''' </summary>
    ''' <param name="columna">The index of the column to be sorted.</param>
    Public Sub New(ByVal columna As Integer)
        ColumnIndex = columna
    End Sub
    Public Sub New()
    End Sub
    ''' <summary>
    ''' This method is inherited from the IComparer interface.  It compares the two objects passed using a case insensitive comparison.
    ''' </summary>
    ''' <param name="a">First object to be compared</param>
    ''' <param name="b">Second object to be compared</param>
    Public Overridable Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements IComparer.Compare
        Dim retorno, factor, signo As Integer

        Const ascending As Integer = -1
        Const descending As Integer = 1

        ' With no sort order every pair compares equal, so the items keep their current order.
        If Sorting = SortOrder.None Then Return 0

        ' factor is returned when the first value is smaller and signo when it is larger.
        ' Ascending gives -1/1, and descending swaps them to 1/-1.
        factor = ascending
        signo = descending

        Dim s1, s2 As String
        Try
            s1 = CType(a, ListViewItem).SubItems(ColumnIndex).Text
            s2 = CType(b, ListViewItem).SubItems(ColumnIndex).Text
        Catch ex As Exception

        End Try

        If Sorting = SortOrder.Descending Then
            factor = descending
            signo = ascending
        End If

        Select Case CompararPor

            Case TipoCompare.Fecha
                Try
                    Dim fecha1, fecha2 As Date
                    fecha1 = Date.Parse(s1)
                    fecha2 = Date.Parse(s2)
                    If fecha1 < fecha2 Then
                        retorno = factor
                    ElseIf fecha1 = fecha2 Then
                        retorno = 0
                    Else : retorno = signo
                    End If

                Catch
                    ' If either text does not parse as a date, the pair falls back to
                    ' case-insensitive text order, negated for descending.
                    retorno = CInt(String.Compare(s1, s2, True)) * signo
                End Try

            Case TipoCompare.Numero
                Try
                    Dim num1, num2 As Decimal

                    num1 = Decimal.Parse(s1)
                    num2 = Decimal.Parse(s2)
                    If num1 < num2 Then
                        retorno = factor
                    ElseIf num1 = num2 Then
                        retorno = 0
                    Else : retorno = signo
                    End If

                Catch
                    ' If either text does not parse as a number, the pair falls back to
                    ' case-insensitive text order, negated for descending.
                    retorno = CInt(String.Compare(s1, s2, True)) * signo
                End Try

            Case Else

                ' signo is 1 ascending and -1 descending, so this reverses the text order for
                ' descending.
                Return CInt(String.Compare(s1, s2, True)) * signo  ' Compare the two items

        End Select

        Return retorno
    End Function
End Class
