Option Compare Text

''' <summary>
''' A custom exception used when an instance of a document is invalid.  I.E. The word document is not open or does not contain sufficient content for the desired task.
''' </summary>
Public Class DocumentInstanceException
    Inherits Exception

End Class
