' Sends a plain-text email through Yahoo's SMTP server, logging in with the form's username and
' password and showing either a confirmation or the full exception text.
Imports System.Net
Imports System.Net.Mail
Public Class Mailer

    Private Sub Mailer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        password.UseSystemPasswordChar = True


    End Sub

    Private Sub butsend_Click(sender As Object, e As EventArgs) Handles butsend.Click

        Try

            Dim SmtpServer As New SmtpClient()
            Dim mail As New MailMessage()
            SmtpServer.UseDefaultCredentials = False
            SmtpServer.Credentials = New Net.NetworkCredential(username.Text, password.Text)
            ' SmtpClient with EnableSsl on port 587 upgrades the connection through STARTTLS
            ' before sending credentials.
            SmtpServer.Port = 587
            SmtpServer.EnableSsl = True
            SmtpServer.Host = "smtp.mail.yahoo.com"

            ' The username also serves as the sender address, so text that is not a valid email
            ' makes MailAddress throw, and the Catch reports it.
            mail.From = New MailAddress(username.Text)
            mail.To.Add(destination.Text)
            mail.Subject = subject.Text
            mail.IsBodyHtml = False
            mail.Body = body.Text
            SmtpServer.Send(mail)
            MsgBox("Mail Sent")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub
End Class
