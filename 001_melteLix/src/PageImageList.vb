' Names a List(Of Image) type and adds no members of its own.
Option Compare Text
Imports System.Drawing
Class PageImageList
    Inherits List(Of Image)

End Class
