Partial Class dormevanRadioButton

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'dormevanRadioButton
        '

        Me.ResumeLayout(False)
    End Sub
End Class
