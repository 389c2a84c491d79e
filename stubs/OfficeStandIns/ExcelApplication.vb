' Stand-in for the Excel host program (Excel.Application), not the real thing: Office cannot be had
' here. It has only the members that frmHTML.ExportToExcel calls. Workbooks.Open reads the file it
' is given; Visible = True writes one line on standard output for each open workbook.

Namespace Excel

    <Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _Workbooks As New Workbooks
        Private _Visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _Workbooks
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                If value Then
                    For Each wb As Workbook In _Workbooks.Opened
                        Console.WriteLine("Excel stand-in: showing " & wb.FullName & " (" & wb.Size.ToString & " bytes)")
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Friend ReadOnly Opened As New List(Of Workbook)

        ' A missing or unreadable file throws, as Excel fails to open it.
        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(IO.Path.GetFullPath(Filename), IO.File.ReadAllBytes(Filename).Length)
            Opened.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly FullName As String
        Public ReadOnly Size As Long

        Friend Sub New(ByVal FullName As String, ByVal Size As Long)
            Me.FullName = FullName
            Me.Size = Size
        End Sub
    End Class

End Namespace
