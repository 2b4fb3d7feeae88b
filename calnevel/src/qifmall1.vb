Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > Import (Manual) > QIF Format. bulkofxall1.readfile1 stages the file's records in
''' temptr12; they are put under the chosen account and importrules1 categorises them into tr1.
''' </summary>
Public Class qifmall1

    Private Sub qifmall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ofxmall1.loadaccounts1(ComboBox1)
    End Sub

    Public Function import1(ByVal file1 As String, ByVal account1 As String) As String
        If account1 = "" Then Return "Please select an account."
        If Not My.Computer.FileSystem.FileExists(file1) Then Return "Please select a file."
        Dim invalid1 As String = "Could not process " & file1 & ". Invalid format."
        ' A QIF file starts with its !Type: header.
        If Not My.Computer.FileSystem.ReadAllText(file1).TrimStart().StartsWith("!Type:") Then Return invalid1

        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
        Dim bulk1 As New bulkofxall1
        Try
            bulk1.con11.ConnectionString = My.Settings.Test11ConnectionString
            bulk1.con11.Open()
            bulk1._err1 = ""
            bulk1.readfile1(file1, "US", account1)
        Catch ex As Exception
            db1.insertdata1("Delete from temptr12")
            Return invalid1
        Finally
            bulk1.con11.Close()
            bulk1.Dispose()
        End Try
        ' readfile1 takes the account from the file name (the automated import's naming rule); a
        ' manual import goes into the account the user chose.
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "update temptr12 set accounts=@p0"
            cmd1.Parameters.AddWithValue("@p0", account1)
            cmd1.ExecuteNonQuery()
        End Using
        Return ofxmall1.finishimport1(account1)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim msg1 As String = import1(TextBox1.Text, ComboBox1.Text)
        Me.Cursor = Cursors.Default
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
