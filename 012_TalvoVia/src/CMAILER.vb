Imports System.Net.Mail
Imports System


Public Class CMailer

    Public Const MailTo As String = "contact@mailhost.example"


    Public Shared Function getSMTPHost() As String
        Return My.Settings.SMTPHost
    End Function
    ''' <summary>
    ''' The host is written back through My.Settings.Save, so getSMTPHost returns it on later runs
    ''' too.
    ''' </summary>
    Public Shared Sub setSMTPHost(host As String)
        My.Settings.SMTPHost = host
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' The subject is percent-encoded so that spaces or ampersands do not break the mailto URI; any
    ''' failure to start the mail client is discarded.
    ''' </summary>
    Public Shared Sub openMailClient(subject As String)
        Try
            Process.Start("mailto:contact@mailhost.example?subject=" & Uri.EscapeDataString(subject))
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Sub sendMailFromServer(subject As String, message As String, verbose As Boolean)
        Try

            ' The sender address is built from the local machine name, and the message goes to
            ' MailTo through the host that getSMTPHost returns.
            Dim mailFrom As String = "SPMserver-" & My.Computer.Name & "@mailhost.example"
            Using mail As New MailMessage(mailFrom, MailTo, subject, message)
                Using client As New SmtpClient(getSMTPHost)
                    client.Send(mail)
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub


End Class
