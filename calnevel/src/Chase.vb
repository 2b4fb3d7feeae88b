' Signs in to an online bank account through the AllPage1 page wrapper, reads the balance and
' recent activity from parsed page tables, and writes them into a local SQL Server Compact
' database. The constructor does all of the work. It seeds id1 from the highest id in tr1 and then
' calls importChase. importChase drives the page in a fixed order: logon, account link, balance
' table, activity filter, activity table. updatebalance1 writes the balance to tbalances1. insert1
' stages activity rows in temptr12, giving each row a fitid taken from id1. After that,
' importrules1.updateall runs and temptr12 is emptied.
Imports System.Data.SqlServerCe

Public Class Chase
    Public username As String
    Public password As String
    Public accountNumber As String
    Public accountType As String
    Public chase1 As AllPage1
    Public accounts As String
    Public id1 As Integer
    ''' <summary>
    ''' Every field is set before importChase runs because it reads them, and insert1 numbers staged
    ''' rows from id1. Creating an instance performs the whole import, so an exception thrown
    ''' outside the kept Try reaches the caller of New.
    ''' </summary>
    Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountNumber1 As String, ByVal accountType1 As String)
        username = username1
        ' id1 starts one above the current maximum id in tr1. When tr1 is empty, getidcnt1 returns
        ' 0, so id1 starts at 1.
        id1 = getidcnt1() + 1
        password = password1
        accountNumber = accountNumber1
        accountType = accountType1
        accounts = accounts1
        chase1 = New AllPage1(False, 0)

        importChase()

    End Sub

    Sub importChase()
        chase1.navigateToWebPage("https://chaseonline.chase.com/Logon.aspx?LOB=RBGLogon")
        chase1.setTextboxTextByName("UserID", username)
        chase1.setTextboxTextByName("Password", password)
        chase1.clickelementbyid("logon")
        chase1.clickLinkBylast4digits(accountNumber, 5)
        ' Table 13 of the account page is read as "~"-separated rows of "^"-separated cells, which
        ' is the form updatebalance1 splits.
        updatebalance1(chase1.parseTable(13))
        chase1.clickelementbyinnertext("See account activity")
        ' Setting the element's value to "4" and then pressing its confirm button changes the
        ' activity listing. Table 14 is parsed from whatever page is showing, so this step must
        ' come before the read.
        chase1.setattributebyid("TimePeriodHead", "value", "4")
        chase1.clickelementbyid("TimePeriodHeadConfirmButton")
        ' A failure while reading or staging activity is kept: the import rules and the temptr12
        ' cleanup still run for the rows staged so far, and then it is thrown to the caller.
        Dim error1 As Exception = Nothing
        Try
            insert1(chase1.parseTable(14))
        Catch ex As Exception
            error1 = ex
        End Try

        ' The rules run on the rows just written to temptr12, so the delete that follows must come
        ' after them.
        Dim ir1 As New importrules1()
        ir1.updateall()
        Dim db1 As New database1()
        db1.insertdata1("Delete from temptr12")
        If error1 IsNot Nothing Then Throw error1
    End Sub
    ''' <summary>
    ''' Only row index 1, the second "~" segment, is used, and its cell 3 is the balance. A table
    ''' with fewer than two segments throws. "$" is stripped, and a type containing "Credit" flips
    ''' the sign, so "1200.50" is stored as "-1200.5". The current time is stored as text. A failed
    ''' update is shown in a message box and is not rethrown.
    ''' </summary>
    Sub updatebalance1(ByVal str1 As String)
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString

            con.Open()


            Dim cmd As New SqlCeCommand
            cmd.Connection = con

            Dim rows1() As String = str1.Split("~")


            For i As Integer = 1 To 1
                Dim cells1() As String = rows1(i).Split("^")
                Dim balance1 As String = cells1(3).Replace("$", "")

                If (accountType.Contains("Credit")) Then
                    balance1 = balance1 * (-1)
                End If


                cmd.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@balance", CStr(Convert.ToDouble(balance1)))
                cmd.Parameters.AddWithValue("@date1", CStr(Date.Now))
                cmd.Parameters.AddWithValue("@name1", If(accounts, ""))
                Try
                    cmd.ExecuteNonQuery()

                Catch es As Exception
                    MsgBox(cmd.CommandText + vbNewLine + es.Message)
                End Try

            Next i
            con.Close()

        End Using
    End Sub
    ''' <summary>
    ''' Cell 0 is the posted date and cell 3 is the payee. A positive cell 5 goes to amount with
    ''' credit1 "0". Zero or a negative value goes to credit1, negated, with amount "0", so "-45.00"
    ''' becomes credit1 "45". Dates pass through Convert.ToDateTime and CStr, so they follow the
    ''' current culture's format.
    ''' </summary>
    Sub insert1(ByVal str1 As String)
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString

            con.Open()


            Dim cmd As New SqlCeCommand
            cmd.Connection = con

            Dim rows1() As String = str1.Split("~")
            Dim amount1 As String
            ' Starts at 1, so the first "~" segment is skipped, and stops before the empty piece
            ' after the last "~". An input with no "~" stages nothing.
            For i As Integer = 1 To rows1.Length - 2
                Dim cells1() As String = rows1(i).Split("^")
                Dim posteddate1 As String = cells1(0)
                Dim payee1 As String = cells1(3).Replace("'", "").Replace("&nbsp", "").Replace("<BR>", "")
                Dim category1 As String = cells1(2)

                ' The amount is the sixth cell with markup, currency text and thousands separators
                ' stripped. CDbl below throws on anything left that is not numeric.
                amount1 = cells1(5).Replace("&nbsp;", "").Replace("<BR>", "").Replace("INR", "").Replace("$", "").Replace(",", "")

                Dim newid1 As Integer = getidcnt1() + 1
                If (CDbl(amount1) > 0) Then
                    cmd.CommandText = ""
                    cmd.CommandText = "Delete from tr1 where accounts1='" + accounts + "' and payee='" + payee1 + "' and date='" + CStr(Convert.ToDateTime(posteddate1)) + "' and amount='" + amount1 + "' and credit1='0'"

                    cmd.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,@credit1,@accounts,@fitid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@payee", payee1)
                    cmd.Parameters.AddWithValue("@date1", CStr(Convert.ToDateTime(posteddate1)))
                    cmd.Parameters.AddWithValue("@amount", amount1)
                    cmd.Parameters.AddWithValue("@credit1", "0")
                    cmd.Parameters.AddWithValue("@accounts", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@fitid", id1.ToString())
                Else
                    amount1 = amount1 * (-1)
                    cmd.CommandText = "Delete from tr1 where accounts1='" + accounts + "' and payee='" + payee1 + "' and date='" + CStr(Convert.ToDateTime(posteddate1)) + "' and amount='0' and credit1='" + amount1 + "'"

                    cmd.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,@credit1,@accounts,@fitid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@payee", payee1)
                    cmd.Parameters.AddWithValue("@date1", CStr(Convert.ToDateTime(posteddate1)))
                    cmd.Parameters.AddWithValue("@amount", "0")
                    cmd.Parameters.AddWithValue("@credit1", amount1)
                    cmd.Parameters.AddWithValue("@accounts", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@fitid", id1.ToString())
                End If
                cmd.ExecuteNonQuery()
                ' id1 advances only after an insert succeeds, so the staged rows get consecutive
                ' fitid values.
                id1 = id1 + 1
            Next i
            con.Close()

        End Using
    End Sub
    ''' <summary>
    ''' An aggregate with no grouping returns one row. On an empty tr1 that row holds DBNull,
    ''' Convert.ToInt32 throws, the exception is swallowed, and the function returns 0.
    ''' </summary>
    Function getidcnt1() As Integer
        Dim con As New SqlCeConnection
        con.ConnectionString = My.Settings.Test11ConnectionString

        con.Open()
        Dim cmd As New SqlCeCommand
        cmd.Connection = con
        Dim maxid1 As Integer = 0
        cmd.CommandText = "Select max(id) from tr1"
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader()
        While dr.Read()
            Try
                maxid1 = Convert.ToInt32(dr.GetValue(0))
            Catch ex As Exception

            End Try
        End While
        dr.Close()
        con.Close()
        Return maxid1
    End Function
End Class
