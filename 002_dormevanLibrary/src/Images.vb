''' <summary>
''' Builds its designer-defined contents through InitializeComponent when created, and holds no
''' other logic.
''' </summary>
Public Class Images
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
