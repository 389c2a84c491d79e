''' <summary>
''' Print preview that opens maximised, with its title in Spanish, showing the whole page.
''' </summary>
Public Class dormevanPrintPreviewDialog
    Inherits PrintPreviewDialog

    Public Sub New()
        MyBase.New()
        Text = "Vista preliminar"
        WindowState = FormWindowState.Maximized
        PrintPreviewControl.AutoZoom = True
    End Sub

End Class
