' Signs in to a bank's corporate web page with stored credentials, opens one account's mini
' statement, and copies what it finds into the local SQL Server Compact database. Each constructor
' sets id1 to the highest id in tr1 plus one and then runs importicici1, so creating the object
' carries out the whole import. Table 20 of the page updates the balance in tbalances1, and tables
' 24 and 23 are staged as rows in temptr12. importrules1.updateall then runs before temptr12 is
' emptied, so that call is the only one that sees the staged rows. In the parsed table text, rows
' are split by "~" and cells by "^".
Imports System.Data
Imports System.Text
Imports System.Security.Cryptography
Imports System.Management
Imports System.Data.SqlServerCe
Public Class icici1
    Public username As String
    Public password As String
    ''' <summary>
    ''' accounts is the account name, used as name1 in tbalances1 and as the accounts value on
    ''' staged rows.
    ''' </summary>
    Public accounts As String
    Public accountnumber As String
    ''' <summary>
    ''' Next fitid to assign. insert1 raises it by one per staged row, so rows across both tables
    ''' get consecutive values.
    ''' </summary>
    Public id1 As Integer
    Public Sub New(ByVal ls1 As ListBox)


        id1 = getidcnt1() + 1
        importicici1()
    End Sub
    Public Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String)
        username = username1
        password = password1
        accounts = accounts1

        id1 = getidcnt1() + 1
        importicici1()
    End Sub
    Public Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountnumber1 As String)
        username = username1
        password = password1
        accounts = accounts1
        accountnumber = accountnumber1

        id1 = getidcnt1() + 1
        importicici1()

    End Sub
    Public Sub importicici1()
        Dim page1 As New AllPage1(False, 0)
        page1.navigateToWebPage("https://infinity.icicibank.co.in/BANKAWAY?Action.RetUser.Init.001=Y&AppSignonBankId=ICI&AppType=corporate&abrdPrf=N")
        page1.setTextboxTextByName("CorporateSignonCorpId", username)
        page1.setTextboxTextByName("CorporateSignonPassword", password)
        page1.clickElementByName("Action.CorpUser.Signon")
        page1.clickLinkByInnerHTML2(accountnumber, 4, "Mini")
        ' Each table is parsed inside its own Try, so a missing or malformed table is skipped
        ' silently and the tables after it are still processed.
        Try
            insert2(page1.parseTable(20))
        Catch ex As Exception

        End Try
        Try
            insert1(page1.parseTable(24))
        Catch ex As Exception

        End Try
        Try
            insert1(page1.parseTable(23))
        Catch ex As Exception

        End Try

        ' updateall has to run after both staging passes and before the delete below, because the
        ' delete clears temptr12.
        Dim ir1 As New importrules1
        ir1.updateall()
        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
    End Sub
    ''' <summary>
    ''' Takes the number after "INR" in the second cell of each row and stores it as the account's
    ''' balance. Every row updates the same tbalances1 row, so the last row processed sets the final
    ''' value.
    ''' </summary>
    Public Sub insert2(ByVal str1 As String)

        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString

            con1.Open()

            Dim cmd1 As New SqlCeCommand
            Dim cell1 As String
            cmd1.Connection = con1
            cell1 = ""
            Dim values() As String = str1.Split(New Char() {"~"c})
            Dim values1() As String
            ' The loop stops one piece before the end, so the last "~" piece is never read.
            For j As Integer = 0 To values.Length - 2

                values1 = values(j).Split(New Char() {"^"c})
                cell1 = values1(1).Replace("&nbsp;", "").Replace("<BR>", "")
                Dim pos1, start1 As Integer
                pos1 = cell1.IndexOf("INR")
                start1 = pos1 + 3
                pos1 = cell1.IndexOf("<", start1 + 1)

                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@balance", CStr(System.Convert.ToDouble(cell1.Substring(start1, pos1 - start1))))
                ' The update time is stored as current-culture text from Now, not from the
                ' statement.
                cmd1.Parameters.AddWithValue("@date1", CStr(System.DateTime.Now))
                cmd1.Parameters.AddWithValue("@name1", If(accounts, ""))
                cmd1.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"

                cmd1.ExecuteNonQuery()


            Next
            con1.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Stages each statement row as a temptr12 row. Debits go into amount with credit1 "0", and
    ''' everything else goes into credit1 with amount "0". Row 0 is skipped, and the Finally block
    ''' disposes the connection even when a conversion throws, so the exception reaches
    ''' importicici1's Try.
    ''' </summary>
    Public Sub insert1(ByVal str1 As String)
        Dim con1 As New SqlCeConnection
        Try
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            Dim values() As String = str1.Split(New Char() {"~"c})
            Dim values1() As String
            Dim datetext1 As String
            Dim payee1, codedescription1, amount1 As String
            Dim billid1 As Integer
            Dim us As Globalization.CultureInfo = Globalization.CultureInfo.GetCultureInfo("en-US")
            For j As Integer = 1 To values.Length - 1

                values1 = values(j).Split(New Char() {"^"c})
                ' Cell 1 holds the date text in day/month/year order. Cell 2 is stored as the
                ' payee with quotes removed, cell 3 decides debit or credit, and cell 4 is the
                ' amount with "INR" and thousands separators removed.
                datetext1 = values1(1)
                payee1 = values1(2).Replace("&nbsp;", "").Replace("<BR>", "").Replace("'", "")
                codedescription1 = values1(3).Replace("&nbsp;", "").Replace("<BR>", "")
                amount1 = values1(4).Replace("&nbsp;", "").Replace("<BR>", "").Replace("INR", "").Replace(",", "")
                billid1 = getidcnt1() + 1

                ' The debit test is a case-insensitive substring check for "DR" anywhere in the
                ' third cell.
                If codedescription1.ToUpper.Contains("DR") = True Then
                    cmd1.CommandText = ""
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@accounts", If(accounts, ""))
                    cmd1.Parameters.AddWithValue("@payee", payee1)
                    ' Day-first text is turned into month-first by parsedate, read with en-US
                    ' rules, and written back in en-US format, time included, so stored dates do
                    ' not depend on the machine's culture.
                    cmd1.Parameters.AddWithValue("@date1", System.Convert.ToDateTime(parsedate(datetext1), us).ToString(us))
                    cmd1.Parameters.AddWithValue("@amount", amount1)
                    cmd1.Parameters.AddWithValue("@credit1", "0")
                    cmd1.Parameters.AddWithValue("@fitid", id1.ToString)
                    cmd1.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date1 and amount=@amount and credit1=@credit1"
                    Try
                    Catch ex As Exception
                        MsgBox(cmd1.CommandText & vbCrLf & ex.Message)
                    End Try
                    cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,@credit1,@accounts,@fitid)"

                Else
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@accounts", If(accounts, ""))
                    cmd1.Parameters.AddWithValue("@payee", payee1)
                    cmd1.Parameters.AddWithValue("@date1", System.Convert.ToDateTime(parsedate(datetext1), us).ToString(us))
                    cmd1.Parameters.AddWithValue("@amount", "0")
                    cmd1.Parameters.AddWithValue("@credit1", amount1)
                    cmd1.Parameters.AddWithValue("@fitid", id1.ToString)
                    cmd1.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date1 and amount=@amount and credit1=@credit1"
                    Try
                    Catch ex As Exception
                        MsgBox(cmd1.CommandText & vbCrLf & ex.Message)

                    End Try

                    cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,@credit1,@accounts,@fitid)"

                End If
                ' Only the insert is executed per row, because the command text has been set to
                ' the temptr12 insert by this point.
                cmd1.ExecuteNonQuery()

                id1 = id1 + 1
            Next
            con1.Close()
        Finally
            If Not con1 Is Nothing Then
                con1.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns the highest id in tr1, or 0 when the table has no rows. It opens its own connection
    ''' on every call, and insert1 calls it once per row.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString

        con1.Open()

        Dim cmd1 As New SqlCeCommand
        Dim maxid1 As Integer = 0
        cmd1.Connection = con1
        cmd1.CommandText = "Select max(id) from tr1"

        Dim dr1 As SqlCeDataReader
        dr1 = cmd1.ExecuteReader()
        While dr1.Read()
            Try
                ' max(id) on an empty table returns DBNull. Converting it throws, the exception is
                ' caught here, and maxid1 stays 0.
                maxid1 = Convert.ToInt32(dr1.GetValue(0))
            Catch ex As Exception

            End Try

        End While
        dr1.Close()
        con1.Close()
        Return maxid1

    End Function
    Public Function parsedate(ByVal date1 As String) As String
        ' The first two "/" parts are swapped, so "d/m/y" becomes "m/d/y", which insert1 reads
        ' as en-US whatever the thread's culture. Text with fewer than three parts throws
        ' IndexOutOfRangeException.
        Dim values() As String = date1.Split(New Char() {"/"c})
        Return values(1) + "/" + values(0) + "/" + values(2)

    End Function
End Class
