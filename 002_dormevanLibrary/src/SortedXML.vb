Imports System.Xml

''' <summary>
''' XmlDocument that can put the children of one of its elements in order, e.g. the ASIGNACIONES
''' by FECHA, so that the last one of a selection is the latest.
''' </summary>
Public Class SortedXML
    Inherits XmlDocument

    Public Enum SortType
        Ascending
        Descending
    End Enum

    ''' <summary>
    ''' Reorders the child nodes of Element by Comparer. Nodes that compare equal keep their
    ''' document order.
    ''' </summary>
    Public Sub Sort(ByVal Element As XmlElement, ByVal Comparer As IComparer(Of XmlNode))
        ' AppendChild moves a node that is already a child to the end, so appending every node in
        ' sorted order leaves them sorted.
        For Each Node As XmlNode In Element.ChildNodes.Cast(Of XmlNode)().OrderBy(Function(n) n, Comparer).ToList()
            Element.AppendChild(Node)
        Next
    End Sub

    ''' <summary>
    ''' Compares nodes by one attribute read as T (a Date is read in the current culture, like
    ''' CDate). A missing, empty or unreadable value counts as T's default, e.g. the earliest date.
    ''' </summary>
    Public Class TAXSNodeAttribute(Of T As IComparable)
        Implements IComparer(Of XmlNode)

        Private ReadOnly sAttribute As String
        Private ReadOnly eOrder As SortType

        Public Sub New(ByVal AttributeName As String, ByVal Order As SortType)
            sAttribute = AttributeName
            eOrder = Order
        End Sub

        Public Function Compare(ByVal x As XmlNode, ByVal y As XmlNode) As Integer Implements IComparer(Of XmlNode).Compare
            Dim nResult As Integer = Value(x).CompareTo(Value(y))
            If eOrder = SortType.Descending Then nResult = -nResult
            Return nResult
        End Function

        Private Function Value(ByVal Node As XmlNode) As T
            Dim sValue As String = TryCast(Node, XmlElement)?.GetAttribute(sAttribute)
            If String.IsNullOrEmpty(sValue) Then Return Nothing
            Try
                Return DirectCast(Convert.ChangeType(sValue, GetType(T)), T)
            Catch
                Return Nothing
            End Try
        End Function
    End Class

End Class
