Imports System.Data.SqlServerCe

''' <summary>
''' Wells Fargo importer, run by autoimportallaccounts1 (and autoimport1) like its siblings Chase and
''' boa1: the constructor signs in through AllPage1, writes the balance to tbalances1, stages the
''' account activity in temptr12, runs the import rules and empties temptr12. Note the argument
''' order: acctid comes before the account name.
''' </summary>
Public Class WF
    Public username As String
    Public password As String
    Public accountNumber As String
    Public accountType As String
    Public accounts As String
    Public wf1 As AllPage1
    Public id1 As Integer

    Sub New(ByVal username1 As String, ByVal password1 As String, ByVal acctid1 As String, ByVal accounts1 As String, ByVal type1 As String)
        username = username1
        password = password1
        accountNumber = acctid1
        accounts = accounts1
        accountType = type1
        ' Staged rows get fitids from one above the highest id in tr1.
        id1 = getidcnt1() + 1
        wf1 = New AllPage1(False, 0)
        importWF()
    End Sub

    Sub importWF()
        wf1.navigateToWebPage("https://www.wellsfargo.com/")
        wf1.setTextBoxTextByID("userid", username)
        wf1.setTextBoxTextByID("password", password)
        wf1.clickelementbyid("btnSignon")
        wf1.clickLinkBylast4digits(accountNumber)
        ' Rows are split by "~" and cells by "^"; row 1 of the account summary holds the balance in
        ' its last cell.
        Dim summary1() As String = wf1.parseTable(0).Split("~")(1).Split("^")
        updatebalance1(summary1(summary1.Length - 1))
        Try
            insert1(wf1.parseTable(1))
        Catch ex As Exception

        End Try
        Dim ir1 As New importrules1()
        ir1.updateall()
        Dim db1 As New database1()
        db1.insertdata1("Delete from temptr12")
    End Sub

    Function amount1(ByVal str1 As String) As Double
        str1 = str1.Replace("&nbsp;", "").Replace("<BR>", "").Replace("$", "").Replace(",", "").Trim
        If str1 = "" Then
            Return 0
        End If
        Return Convert.ToDouble(str1)
    End Function

    Sub updatebalance1(ByVal str1 As String)
        Dim balance1 As Double = amount1(str1)
        ' Credit account balances are stored as negative numbers.
        If accountType.Contains("Credit") Then
            balance1 = balance1 * -1
        End If
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"
            cmd.Parameters.AddWithValue("@balance", balance1)
            cmd.Parameters.AddWithValue("@date1", Date.Now)
            cmd.Parameters.AddWithValue("@name1", If(accounts, ""))
            cmd.ExecuteNonQuery()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Activity rows: date ^ description ^ deposits/credits ^ withdrawals/debits. Segment 0 (the
    ''' header) is skipped.
    ''' </summary>
    Sub insert1(ByVal str1 As String)
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,@credit1,@accounts,@fitid)"
            Dim rows1() As String = str1.Split("~")
            For i As Integer = 1 To rows1.Length - 1
                Dim cells1() As String = rows1(i).Split("^")
                If cells1.Length < 4 Then Continue For
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@payee", cells1(1).Replace("&nbsp;", "").Replace("<BR>", "").Replace("'", "").Trim)
                cmd.Parameters.AddWithValue("@date1", Convert.ToDateTime(cells1(0).Trim))
                cmd.Parameters.AddWithValue("@amount", amount1(cells1(3)))
                cmd.Parameters.AddWithValue("@credit1", amount1(cells1(2)))
                cmd.Parameters.AddWithValue("@accounts", If(accounts, ""))
                cmd.Parameters.AddWithValue("@fitid", id1.ToString())
                cmd.ExecuteNonQuery()
                id1 = id1 + 1
            Next
            con.Close()
        End Using
    End Sub

    Function getidcnt1() As Integer
        Dim maxid1 As Integer = 0
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "Select max(id) from tr1"
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            While dr.Read()
                Try
                    maxid1 = Convert.ToInt32(dr.GetValue(0))
                Catch ex As Exception

                End Try
            End While
            dr.Close()
            con.Close()
        End Using
        Return maxid1
    End Function
End Class
