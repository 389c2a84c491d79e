Partial Class dormevanTextBox

    Private Sub InitializeComponent()
        ' 
        ' TsasTextBox
        ' 

        Me.SuspendLayout()
        Me.ResumeLayout(False)


        Call SetDefaultControlStyles()

    End Sub

End Class
