''' <summary>
''' Transactions > Import (Manual) > Microsoft Money Export QIF Files. Each file is read by
''' moneyimport1.readfile1: its Opening Balance record names the account (created when missing) and
''' its L lines the categories; the transactions go straight into tr1.
''' </summary>
Public Class moneyimportall1

    Public Function import1(ByVal files1 As IEnumerable(Of String)) As String
        Dim msg1 As String = ""
        Dim cnt1 As Integer = 0
        Dim m1 As New moneyimport1
        For Each file1 As String In files1
            Dim text1 As String = My.Computer.FileSystem.ReadAllText(file1)
            ' Without its !Type: header and Opening Balance record the file names no account.
            If Not text1.TrimStart().StartsWith("!Type:") Or Not text1.Contains(vbLf & "POpening Balance") Then
                msg1 &= "Could not process " & file1 & ". Invalid format." & vbCrLf
                Continue For
            End If
            Try
                m1.readfile1(file1, "US", "")
                cnt1 += 1
            Catch ex As Exception
                msg1 &= "Could not process " & file1 & ". Invalid format." & vbCrLf
            End Try
        Next
        If cnt1 = 0 And msg1 = "" Then Return "Please select the files exported from Microsoft Money."
        If cnt1 > 0 Then
            Dim cb1 As New calcallbal1
            cb1.updateaccts()
        End If
        Return msg1 & cnt1 & " file(s) imported."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBox1.Items.AddRange(OpenFileDialog1.FileNames)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim msg1 As String = import1(ListBox1.Items.Cast(Of String)())
        Me.Cursor = Cursors.Default
        ListBox1.Items.Clear()
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
