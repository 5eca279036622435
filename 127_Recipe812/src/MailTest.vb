' Builds one high-priority message, sends it through System.Web.Mail, then waits for Enter before
' exiting.
Imports System.Web.Mail

Public Module MailTest
    Public Sub Main()
        Dim Msg As New MailMessage()
        Msg.To = "recipient@mail.example"
        Msg.From = "me@somewhere.example"
        Msg.Subject = "Hello"
        Msg.Priority = MailPriority.High
        Msg.Body = "This is the message!"
        ' The server is shared by all SmtpMail sends, so it must be set before Send.
        SmtpMail.SmtpServer = "mailto.t-online.de"
        SmtpMail.Send(Msg)
        System.Console.ReadLine()
    End Sub
End Module
