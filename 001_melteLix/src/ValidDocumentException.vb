Option Compare Text

''' <summary>
''' A custom exception, thrown when a document is invalid.  I.E. the document's content does not comply with the desired task.
''' </summary>
Public Class ValidDocumentException
    Inherits Exception

End Class
