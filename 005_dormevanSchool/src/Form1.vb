' On load, starts the executable beside this program if it exists, then ends this process; when
' the file is missing, the form opens normally.
Imports System.IO

Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If File.Exists(Path.Combine(Application.StartupPath, "dormevan.LM.exe")) Then
                Dim locallm As String = Path.Combine(Application.StartupPath, "dormevan.LM.exe")
                Try
                    ' A failed launch is ignored, and the process still ends.
                    Shell(locallm, AppWinStyle.NormalFocus)
                Catch ex As Exception

                End Try
                End
            End If
        Catch ex As Exception
            End
        End Try
    End Sub
End Class
