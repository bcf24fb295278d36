Imports System.IO
Imports Surfer_Sollabex

Public Class MailerTests
    ''' <summary>Where the SMTP stand-in, started by stubs/start.sh, writes what it receives.</summary>
    Private Shared ReadOnly MailFolder As String =
        Path.Combine(If(Environment.GetEnvironmentVariable("SMTP_STAND_IN"), "/tmp/smtp-stand-in"), "mail")

    ''' <summary>Fills the real form's fields, clicks Send and returns the box's text.</summary>
    Private Shared Function Send(sender As String) As String
        ' The form is built and filled through OnUi so that it lives on the message-loop thread.
        ' The password box must already mask its characters before any text is typed.
        Dim form = OnUi(Function()
                            Dim mailer As New Mailer()
                            mailer.Show()
                            Assert.True(mailer.password.UseSystemPasswordChar)
                            mailer.username.Text = sender
                            mailer.password.Text = "secret"
                            mailer.destination.Text = "friend@example.com"
                            mailer.subject.Text = "Greetings"
                            mailer.body.Text = "Hello from the Mailer."
                            Return mailer
                        End Function)
        ' The click is posted rather than invoked because its handler opens a modal box. Invoke
        ' would block until that box closed, so CloseMsgBox could never find it.
        PostToUi(Sub() form.butsend.PerformClick())
        Dim text = CloseMsgBox()
        OnUi(Sub() form.Close())
        Return text
    End Function

    <Fact>
    Public Sub SendsTheMailThroughTheServer()
        ' This snapshot of the folder lets the test pick out only the file this send adds, even
        ' when earlier runs left mail behind.
        Dim before = Directory.GetFiles(MailFolder)
        Assert.Equal("Mail Sent", Send("me@example.com"))
        Dim stored = Directory.GetFiles(MailFolder).Except(before).ToArray()
        Assert.Single(stored)
        ' The split happens at the first blank line, which separates headers from body. The limit
        ' of 2 keeps any later blank lines inside the body.
        Dim parts = File.ReadAllText(stored(0)).Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        ' Headers are matched as whole lines, so a longer line that merely contains the expected
        ' text does not pass.
        Dim headers = parts(0).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Contains("From: me@example.com", headers)
        Assert.Contains("To: friend@example.com", headers)
        Assert.Contains("Subject: Greetings", headers)
        ' TrimEnd drops any line break stored after the body.
        Assert.Equal("Hello from the Mailer.", parts(1).TrimEnd())
    End Sub

    <Fact>
    Public Sub MalformedSenderShowsTheExceptionAndStoresNothing()
        ' A malformed sender must surface an exception type name in the box and add no file.
        Dim before = Directory.GetFiles(MailFolder).Length
        Dim text = Send("not an address")
        Assert.Contains("FormatException", text)
        Assert.Equal(before, Directory.GetFiles(MailFolder).Length)
    End Sub
End Class
