Partial Class dormevanCheckBox
    Inherits System.Windows.Forms.CheckBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
