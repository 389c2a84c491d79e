Option Compare Text

Partial Class dormevanToolbar
	Inherits System.Windows.Forms.ToolBar

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.SuspendLayout()
		'
		'dormevanToolbar
		'
		Me.ResumeLayout(False)

	End Sub

End Class
