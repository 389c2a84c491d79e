Partial Class dormevanComboBox
    Inherits System.Windows.Forms.ComboBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
