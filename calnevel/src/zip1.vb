Imports Ionic.Zip
''' <summary>
''' Unzips the chosen zip file into the chosen folder, overwriting files of the same name.
''' </summary>
Public Class zip1

    Sub unzip1()
        ' Only empty text is refused here. A path that does not exist passes this check and fails
        ' inside the Try, where the library's error text is shown.
        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MsgBox("Please select the zip file and the folder to unzip to.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            Using z As ZipFile = ZipFile.Read(TextBox1.Text)
                ' OverwriteSilently replaces any file of the same name in the target folder
                ' without asking.
                z.ExtractAll(TextBox2.Text, ExtractExistingFileAction.OverwriteSilently)
            End Using
            ' The success message is reached only when ExtractAll returns without throwing.
            MsgBox("Files unzipped to " & TextBox2.Text, MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Unzip error." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling either dialog leaves the path that was already in the text box.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        unzip1()
    End Sub
End Class
