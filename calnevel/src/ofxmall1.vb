Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > Import (Manual) > OFX Format. The user picks an .ofx file and the account it
''' belongs to; bulkofxall1.loadbal1 reads the file into temptr12 and sets the account balance, and
''' importrules1 then categorises the rows into tr1.
''' </summary>
Public Class ofxmall1

    Private Sub ofxmall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadaccounts1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Fills a combo with the account names of tbalances1. qifmall1, upload1 and transimport use it too.
    ''' </summary>
    Public Shared Sub loadaccounts1(ByVal cb1 As ComboBox)
        cb1.Items.Clear()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select name1 from tbalances1 order by name1"
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                cb1.Items.Add(dr1.GetString(0))
            End While
            dr1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the rules over the staged rows (temptr12 to tr1), then calcallbal1 adds to each balance
    ''' the transactions dated after the account's last update, as the dashboard does. Returns the
    ''' message for the user; the staging table is emptied afterwards.
    ''' </summary>
    Public Shared Function finishimport1(ByVal account1 As String) As String
        Dim cnt1 As Integer = 0
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select count(*) from temptr12"
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                cnt1 = Convert.ToInt32(dr1.GetValue(0))
            End While
            dr1.Close()
        End Using
        Dim ir1 As New importrules1
        ir1.updateall()
        Dim cb1 As New calcallbal1
        cb1.updateaccts()
        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
        Return cnt1 & " transactions imported into " & account1 & "."
    End Function

    ''' <summary>
    ''' Imports one OFX file into account1. The account is linked to the file's ACCTID first, so
    ''' loadbal1 (which finds the account by that id) stages the rows under account1.
    ''' </summary>
    Public Function import1(ByVal file1 As String, ByVal account1 As String) As String
        If account1 = "" Then Return "Please select an account."
        If Not My.Computer.FileSystem.FileExists(file1) Then Return "Please select a file."
        Dim invalid1 As String = "Could not process " & file1 & ". Invalid format."
        ' The account id is found the way loadbal1 finds it.
        Dim content As String = My.Computer.FileSystem.ReadAllText(file1)
        Dim idstart1 As Integer = content.IndexOf("<ACCTID>")
        If idstart1 = -1 Or content.IndexOf("<STMTTRN>") = -1 Then Return invalid1
        idstart1 += 8
        Dim idend1 As Integer = content.IndexOf("</CCACCTFROM>", idstart1)
        If idend1 = -1 Then idend1 = content.IndexOf("<ACCTTYPE>", idstart1)
        If idend1 = -1 Then Return invalid1

        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            ' Only the chosen account keeps the id (the others get accounts1's 'na'), so getaccount finds it.
            cmd1.CommandText = "update tbalances1 set acctid='na' where acctid=@p0 and name1<>@p1"
            cmd1.Parameters.AddWithValue("@p0", content.Substring(idstart1, idend1 - idstart1).Replace(vbCr, "").Replace(vbLf, ""))
            cmd1.Parameters.AddWithValue("@p1", account1)
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "update tbalances1 set acctid=@p0 where name1=@p1"
            cmd1.ExecuteNonQuery()
        End Using

        Dim bulk1 As New bulkofxall1
        Try
            bulk1.con11.ConnectionString = My.Settings.Test11ConnectionString
            bulk1.con11.Open()
            bulk1._err1 = ""
            bulk1.loadbal1(file1)
        Catch ex As Exception
            db1.insertdata1("Delete from temptr12")
            Return invalid1
        Finally
            bulk1.con11.Close()
            bulk1.Dispose()
        End Try
        Return finishimport1(account1)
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
