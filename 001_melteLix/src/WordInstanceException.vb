Option Compare Text

''' <summary>
''' A custom exception used when working with MS word and no MS word instance is found.
''' </summary>
Public Class WordInstanceException
    Inherits Exception
End Class
