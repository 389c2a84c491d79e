Partial Class dormevanListView

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        ' 
        ' dormevanListView
        ' 
        Me.ResumeLayout(False)

    End Sub

End Class
