Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.dormevan.LM.MDITS2
        End Sub

    End Class

End Namespace
