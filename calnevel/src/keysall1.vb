''' <summary>
''' Help > Activate Software. A key is applied only through the program's own checks: the edition
''' check (cedition1.checkedition) and LicenseChecker.checkkeyall11, which writes the new use count
''' that check1 reads at the next start, and only for a key it accepts. A refused key changes
''' nothing.
''' </summary>
Public Class keysall1
    ''' <summary>
    ''' The use count check1 reads (HKLM\SOFTWARE\TORTERO, test1), "" when there is none.
    ''' </summary>
    Private Function usecount1() As String
        Try
            Return Convert.ToString(My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE").OpenSubKey("TORTERO").GetValue("test1"))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Applies the key and gives back the message to show.
    ''' </summary>
    Public Function activate1(ByVal key1 As String) As String
        key1 = key1.Trim
        If key1 = "" Then
            Return "Please enter your license key."
        End If
        Dim ce1 As New cedition1
        Dim edition1 As Boolean = False
        Try
            edition1 = ce1.checkedition(key1)
        Catch ex As Exception
        End Try
        If edition1 = False Then
            Return "This license key is not valid. Nothing was changed."
        End If
        ' checkkeyall11 writes a new count only for a key it accepts (not expired, count of 5 or
        ' more); otherwise the stored count stays as it was.
        Dim before1 As String = usecount1()
        Dim lc1 As New checkmmp1.LicenseChecker(0)
        lc1.checkkeyall11(key1)
        If usecount1() = before1 Then
            Return "This license key has expired or has no uses left. Nothing was changed."
        End If
        My.Settings.lite1 = False
        My.Settings.Save()
        Return "Thank you. The software is activated. Please restart the software to use all the features."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(activate1(TextBox1.Text), MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
