Partial Class dormevanTreeView
	Inherits System.Windows.Forms.TreeView

	Private Sub InitializeComponent()
		'dormevanTreeView
		'
		Me.SuspendLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
