' Holds a shared culture field and small helpers for the school assistant. The password check
' compares input with a password held in the dormevan library. ShowInfo first shows the title and
' version through the library's wait banner, then a styled notification with the product name and
' a support message.
Option Strict On
Option Explicit On

Imports melteLix

Module modMain
  Public NewCultureInfo As System.Globalization.CultureInfo

  ' ----------------------------------------------------------------------------------------------------
  Public Function Login() As Boolean
    Dim sErr As String
    sErr = Nothing
    Return True
  End Function

  ''' <summary>
  ''' Both sides are trimmed and lowercased, so " Clave" matches "clave". On a mismatch it fills MSG
  ''' with a Spanish error and returns False.
  ''' </summary>
  Private Function IsValidUser(ByVal Password As String, ByRef MSG As String) As Boolean
    Try
      If Password.Trim.ToLower = dormevan.Library.modFunction.sPassword.Trim.ToLower Then
        Return True
      Else
        MSG = "La clave de acceso al sistema no es válida"
        Return False
      End If
    Catch ex As Exception
      ' Any exception, such as Password being Nothing when Trim runs, appears in a critical
      ' message box and counts as a failed check.
      MsgBox(ex.Message, MsgBoxStyle.Critical, "IsValidUser")
      Return False
    End Try
  End Function

  Public Function SimpleVersion() As String
    SimpleVersion = Application.ProductVersion
  End Function

  Public Sub ShowInfo()
    Dim oNotify As New dormevanNotify()
    Dim sMsg As String = "Este sistema ha sido desarrollado con el propósito " & _
      "de ser una ayuda para el responsable de la Escuela Teocrática" & vbLf & vbLf & _
      "Para consultas, reporte de errores o sugerencias: soporte@correo.example."

    ' InitWait is called before Wait, which shows the title and SimpleVersion with the ShowInfo
    ' style.
    dormevan.Library.modFunction.InitWait()
    dormevan.Library.modFunction.Wait("Asistente de la Escuela Teocrática" & _
                                 vbLf & SimpleVersion(), dormevan.Library.modFunction.eWaitType.ShowInfo)

    ' The popup is set up before Show: no movement, steel-blue colours and no icon.
    oNotify.DisplayTime = 5
    oNotify.MoveDirection = Funciones.eMoveDirection.NotMove

    oNotify.HeaderColor = Color.SteelBlue
    oNotify.TitleColor = Color.LightSteelBlue

    oNotify.IconDisplay = Funciones.eIconDisplay.NoIcon

    oNotify.Show(Application.ProductName & _
      vbLf & "Asistente de la Escuela Teocrática", sMsg)
  End Sub

End Module
