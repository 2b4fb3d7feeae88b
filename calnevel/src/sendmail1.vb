Imports System.Net.Mail
''' <summary>
''' Mails a text to support: the crash report (My/MyApplication.VB), the import-error report
''' (autoimportallaccounts1) and the feedback (feedbackall1). The mail server, its port and the
''' support address are the settings smtpserver1, smtpport1 and mailto1. A failed send throws; the
''' callers decide what to tell the user.
''' </summary>
Public Class sendmail1
    Public subject1 As String = "SolteVik report"

    Public Sub sendmail11(ByVal body As String)
        Using mail1 As New MailMessage(My.Settings.mailto1, My.Settings.mailto1, subject1, body)
            Dim smtp1 As New SmtpClient(My.Settings.smtpserver1, My.Settings.smtpport1)
            smtp1.Send(mail1)
        End Using
    End Sub
End Class
