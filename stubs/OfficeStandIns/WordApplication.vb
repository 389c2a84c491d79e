' Stand-in for the Word host program (Word.Application), not the real thing: Office cannot be had
' here. It has only the members that frmHTML.ExportToWord calls. Documents.Open reads the file it
' is given; Visible = True writes one line on standard output for each open document.

Namespace Word

    <Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Private ReadOnly _Documents As New Documents
        Private _Visible As Boolean

        Public ReadOnly Property Documents As Documents
            Get
                Return _Documents
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                If value Then
                    For Each doc As Document In _Documents.Opened
                        Console.WriteLine("Word stand-in: showing " & doc.FullName & " (" & doc.Size.ToString & " bytes)")
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Documents
        Friend ReadOnly Opened As New List(Of Document)

        ' A missing or unreadable file throws, as Word fails to open it.
        Public Function Open(ByVal FileName As String) As Document
            Dim doc As New Document(IO.Path.GetFullPath(FileName), IO.File.ReadAllBytes(FileName).Length)
            Opened.Add(doc)
            Return doc
        End Function
    End Class

    Public Class Document
        Public ReadOnly FullName As String
        Public ReadOnly Size As Long
        Public ReadOnly PageSetup As New PageSetup

        Friend Sub New(ByVal FullName As String, ByVal Size As Long)
            Me.FullName = FullName
            Me.Size = Size
        End Sub
    End Class

    ' Margins in points, as Word keeps them.
    Public Class PageSetup
        Public LeftMargin As Single
        Public RightMargin As Single
        Public TopMargin As Single
        Public BottomMargin As Single
    End Class

End Namespace
