''' <summary>
''' Help > Send feedback: mails the text (and the e-mail address the user gives, if any) to support
''' through sendmail1.
''' </summary>
Public Class feedbackall1
    ''' <summary>
    ''' Sends the feedback and gives back the message to show. An empty text is not sent.
    ''' </summary>
    Public Function sendfeedback1() As String
        If TextBox1.Text.Trim = "" Then
            Return "Please enter your feedback."
        End If
        Dim mail1 As New sendmail1
        mail1.subject1 = "SolteVik feedback"
        Try
            mail1.sendmail11(TextBox1.Text & vbCrLf & vbCrLf & "E-mail: " & TextBox2.Text)
        Catch ex As Exception
            Return "Your feedback could not be sent. Please try again later." & vbCrLf & ex.Message
        End Try
        TextBox1.Text = ""
        Return "Thank you. Your feedback has been sent."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mess1 As String = sendfeedback1()
        Me.Cursor = Cursors.Default
        MsgBox(mess1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
