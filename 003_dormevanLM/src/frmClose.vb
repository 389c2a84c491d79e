''' <summary>
''' Asks whether to close the program (MDITS2.NotClose shows it when CONFIG's ASKCLOSE is set);
''' bCerrar tells the answer.
''' </summary>
Public Class frmClose
    Inherits System.Windows.Forms.Form

    Public bCerrar As Boolean = False

    Friend WithEvents lblPregunta As New Label With {.Text = "¿Desea cerrar el programa?", .Location = New Point(20, 20), .AutoSize = True}
    Friend WithEvents btSi As New Button With {.Text = "Sí", .Location = New Point(40, 60), .DialogResult = DialogResult.Yes}
    Friend WithEvents btNo As New Button With {.Text = "No", .Location = New Point(130, 60), .DialogResult = DialogResult.No}

    Public Sub New()
        MyBase.New()
        Me.Text = "Cerrar"
        Me.ClientSize = New Size(250, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.AddRange(New Control() {lblPregunta, btSi, btNo})
        Me.AcceptButton = btSi
        Me.CancelButton = btNo
    End Sub

    Private Sub btSi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSi.Click
        bCerrar = True
    End Sub

End Class
