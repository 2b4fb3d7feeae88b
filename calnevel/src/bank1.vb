''' <summary>
''' Help > Activate Bank Import. In lite mode autoimportallaccounts1 imports only when
''' My.Settings.bankac1 decrypts (key "YOUR_BANK_PROFILE_KEY") to something other than "no". An
''' activation key is stored there only when it passes that same reading; any other key is refused
''' and bankac1 stays as it was.
''' </summary>
Public Class bank1
    ''' <summary>
    ''' Applies the key and gives back the message to show.
    ''' </summary>
    Public Function activate1(ByVal key1 As String) As String
        key1 = key1.Trim
        If key1 = "" Then
            Return "Please enter your activation key."
        End If
        Dim c1 As New cs4.StringCipher
        Dim value1 As String = ""
        Try
            value1 = c1.DecryptString128Bit(key1, "YOUR_BANK_PROFILE_KEY")
        Catch ex As Exception
        End Try
        If value1 = "" OrElse value1 = "no" Then
            Return "This activation key is not valid. Bank import was not activated."
        End If
        My.Settings.bankac1 = key1
        My.Settings.Save()
        Return "Thank you. Bank import is activated."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(activate1(TextBox1.Text), MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
