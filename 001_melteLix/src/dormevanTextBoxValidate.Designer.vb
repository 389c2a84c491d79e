Partial Class dormevanTextBoxValid

    Private Sub InitializeComponent()
        ' 
        ' DormevanTextBoxValid
        ' 

        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
