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
        ' Mono's dialog has a ToolBar whose Print button (tag 0) only writes a line on the console.
        For Each bar As ToolBar In Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick, AddressOf PrintButton_Click
        Next
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If Not Equals(e.Button.Tag, 0) Then Return
        ' The preview leaves its own controller on the document: print through a standard one.
        Document.PrintController = New Drawing.Printing.StandardPrintController
        Document.Print()
    End Sub

End Class
