''' <summary>
''' Downloads a version text from the configured URL into a temporary file, then reads and deletes
''' it. The text is parsed as a number and the user is told whether it exceeds 0.09, with a wait
''' cursor shown meanwhile.
''' </summary>
Public Class checkupdate1
    Sub checkupdates()
        Cursor = Cursors.WaitCursor
        Dim tempfile1 As String = My.Computer.FileSystem.GetTempFileName

        Dim web As New Net.WebClient

        Try


            web.DownloadFile(My.Settings.versionurl1, tempfile1)
            Dim rtext As String = My.Computer.FileSystem.ReadAllText(tempfile1)
            My.Computer.FileSystem.DeleteFile(tempfile1)
            If Convert.ToDouble(rtext) > 0.09 Then
                MsgBox("Updates available", MsgBoxStyle.Information, "Information")
            Else
                MsgBox("No update is available", MsgBoxStyle.Information, "Information")
            End If

        Catch ex As Exception
            ' Failed downloads or parses land here. File.Delete does not throw if the file was
            ' already removed earlier.
            IO.File.Delete(tempfile1)
            MsgBox("Error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        web.Dispose()
        Cursor = Cursors.Default
        Return
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        checkupdates()

    End Sub
End Class
