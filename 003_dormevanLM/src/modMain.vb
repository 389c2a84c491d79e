' Holds program-wide helpers: the login entry point, a password check against sPassword, the
' version string and the About notice. ShowInfo first shows a wait message with the product
' version, then configures and shows a sliding notification with the contact text.
Imports dormevan.Library.modFunction
Imports dormevan.Library
Imports melteLix
Imports melteLix.Funciones
Imports dormevan.NavigationBar
Imports System.Globalization

Module modMain

    Public NewCultureInfo As System.Globalization.CultureInfo

    Function Login() As Boolean

        Dim MSG As String = Nothing

        Return True

    End Function

    Private Function IsValidUser(Password As String, ByRef MSG As String) As Boolean
        Try

            ' Both sides are trimmed and lower-cased, so surrounding spaces and letter case are
            ' ignored; for example, ' Abc ' matches 'abc'. MSG is set only on a mismatch. An
            ' exception, such as a Nothing Password, is shown as a critical message and the check
            ' returns False.
            If Password.Trim.ToLower <> sPassword.Trim.ToLower Then
                MSG = "La clave de acceso al sistema no es válida"
            Else
                Return True
            End If
            Return False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "IsValidUser")
            Return False
        End Try
    End Function

    ' Simplemente facilita la lectura del sistema
    Function SimpleVersion() As String
        Return (Application.ProductVersion)
    End Function

    Public Sub ShowInfo()

        Dim MSG As New dormevanNotify
        Dim sMessage As String

        ' Predetermina el mensaje
        sMessage = "Este sistema ha sido desarrollado para ser un asistente del Coordinador de la reunión Vida y Ministerio" & _
                        vbNewLine & vbNewLine & "Para consultas, reporte de errores o sugerencias: contacto@asistente.example."

        ' Visualiza el mensaje de acuerdo a la configuración
        InitWait()
        Wait("Asistente de la reunión Vida y Ministerio" & vbNewLine _
             & SimpleVersion(), eWaitType.ewInformation)
        ' The display time, slide direction, colours and icon are all set on the notifier before
        ' Show is called.
        MSG.DisplayTime = 5
        MSG.MoveDirection = eMoveDirection.dwFromRightToLeft
        MSG.HeaderColor = Color.SteelBlue
        MSG.TitleColor = Color.LightSteelBlue
        MSG.IconDisplay = Funciones.eIconDisplay.dwInformation

        MSG.Show(Application.ProductName & vbNewLine _
                 & "Asistente de la reunión Vida y Ministerio", sMessage)

    End Sub

End Module
