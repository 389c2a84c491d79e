Imports System.Configuration
Imports System.Net.Configuration
Imports System.Net.Mail

''' <summary>
''' Sends e-mail with System.Net.Mail. The SMTP server (or a pickup folder) comes from the
''' system.net/mailSettings section of the program's .config file.
''' </summary>
Public Class EMailHelper

    ''' <summary>
    ''' Sends one plain-text message; Cc and Bcc may be empty. Returns False, after showing the
    ''' reason, when it cannot be sent.
    ''' </summary>
    Public Function SendMailMessage(ByVal From As String, ByVal Recipient As String, ByVal Cc As String, ByVal Bcc As String, ByVal Subject As String, ByVal Body As String) As Boolean
        Try
            Using Message As New MailMessage(From, Recipient, Subject, Body), Client As New SmtpClient()
                If Cc <> Nothing Then Message.CC.Add(Cc)
                If Bcc <> Nothing Then Message.Bcc.Add(Bcc)
                ' Mono's SmtpClient reads only the network settings of the section, so the delivery
                ' method and the pickup folder are applied here.
                Dim Settings As SmtpSection = ConfigurationManager.GetSection("system.net/mailSettings/smtp")
                If Settings IsNot Nothing Then
                    Client.DeliveryMethod = Settings.DeliveryMethod
                    Client.PickupDirectoryLocation = Settings.SpecifiedPickupDirectory.PickupDirectoryLocation
                End If
                Client.Send(Message)
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
