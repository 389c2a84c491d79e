''' <summary>
''' Item of a dormevanMCComboBox: Text is the first column and the text the combo shows once the
''' item is chosen; Col2 to Col4 are the further columns of the drop-down list (Col2 often holds
''' an id, in a column of width 0).
''' </summary>
Public Class dormevanMCComboBoxItem

    Private ReadOnly msColumns() As String

    Public Sub New(ByVal Text As String, ByVal Col2 As String, ByVal Col3 As String, ByVal Col4 As String)
        msColumns = New String() {Text, Col2, Col3, Col4}
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return msColumns(0)
        End Get
    End Property

    Public ReadOnly Property Col2() As String
        Get
            Return msColumns(1)
        End Get
    End Property

    ''' <summary>The four column texts, first column first.</summary>
    Friend ReadOnly Property Columns() As String()
        Get
            Return msColumns
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Text
    End Function

End Class
