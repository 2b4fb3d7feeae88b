''' <summary>
''' Tools > Configuration: the folder My.Settings.importdir1 that Transactions > Automated Import
''' (bulkofxall1) reads its ofx and qif statements from.
''' </summary>
Public Class configuration1

    Private Sub configuration1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.importdir1
    End Sub

    ''' <summary>
    ''' An empty folder means the program folder, as bulkofxall1 falls back to it.
    ''' </summary>
    Public Function save1(ByVal dir1 As String) As String
        dir1 = dir1.Trim
        If dir1 <> "" AndAlso Not My.Computer.FileSystem.DirectoryExists(dir1) Then Return "Please select a folder that exists."
        My.Settings.importdir1 = dir1
        My.Settings.Save()
        Return "Configuration saved."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox(save1(TextBox1.Text), MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
