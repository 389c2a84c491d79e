Imports System.ComponentModel

''' <summary>
''' Holds the shared 32x32 icon list, loaded from the resource stream.
''' </summary>
Public Class Images

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
