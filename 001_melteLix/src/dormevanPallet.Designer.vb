Partial Class dormevanPallet
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'pallet
        '
        Me.ResumeLayout(False)
    End Sub
End Class
