' Signs in to a bank's corporate web site through a shared WebBrowser, scrapes two tables from the
' page and stores them in a local SQL Server Compact database. The constructors store the browser
' and account fields, then start importicici1. importicici1 drives the page through the AllPage2
' wrapper. It passes one table's parsed text to insert2, which updates the stored balance, and the
' other table's text to insert1, which rewrites transactions in tr1. Parsed table text uses "~"
' between rows and "^" between columns.
Imports System.Data.SqlServerCe

Public Class icici2
    Public WebBrowser1 As WebBrowser
    ''' <summary>
    ''' accounts is used as name1 in tbalances1 and as accounts1 in tr1, with Nothing sent as an
    ''' empty string.
    ''' </summary>
    Public username, password, accounts As String
    Sub New(ByVal wb1 As WebBrowser, ByVal ls1 As ListBox)
        Me.WebBrowser1 = wb1
        ' Only the browser is stored here, so the sign-in runs with whatever username and password
        ' the fields hold.
        importicici1()
    End Sub
    Sub New(ByVal wb1 As WebBrowser, ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String)
        Me.WebBrowser1 = wb1
        Me.username = username1
        Me.password = password1
        Me.accounts = accounts1

        importicici1()
    End Sub
    ''' <summary>
    ''' The steps must stay in this order, since each page action works on the page left by the one
    ''' before it.
    ''' </summary>
    Sub importicici1()
        Dim page As New AllPage2(WebBrowser1)
        page.navigateToWebPage("https://infinity.icicibank.co.in/BANKAWAY?Action.RetUser.Init.001=Y&AppSignonBankId=ICI&AppType=corporate&abrdPrf=N")
        page.setTextboxTextByName("CorporateSignonCorpId", username)
        page.setTextboxTextByName("CorporateSignonPassword", password)
        page.clickElementByName("Action.CorpUser.Signon")
        page.clickLinkByInnerHTML2("", 4, "Mini")
        MsgBox(page.getTableTextByIndex(20))
        ' Each import has its own Try, so a failure while parsing or storing the balance table
        ' still lets the transaction table be processed.
        Try

            insert2(page.parseTable(20))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        MsgBox(page.getTableTextByIndex(24))
        Try

            insert1(page.parseTable(24))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub insert2(ByVal str1 As String)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con1
            Dim rows(), cols() As String
            Dim balStr As String
            rows = str1.Split(New Char() {"~"c})
            ' The last segment after splitting is skipped. For example, "x^y~" splits into "x^y"
            ' and "".
            For i = 0 To rows.Length() - 2
                cols = rows(i).Split(New Char() {"^"c})

                balStr = cols(1).Replace("&nbsp;", "").Replace("<BR>", "")
                Dim j As Integer
                Dim j1 As Integer
                ' The balance is the text between "INR" and the next "<". For example, with balStr
                ' "AINR 50<", j is 1, j1 is 4, the "<" is at 7, and the substring is " 50", which
                ' converts to 50.
                j = balStr.IndexOf("INR")
                j1 = j + 3
                j = balStr.IndexOf("<", j1 + 1)
                cmd.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"
                cmd.Parameters.Clear()
                ' The amount is converted to a number and back to text, so a missing "INR" or "<"
                ' throws here and ends the loop.
                cmd.Parameters.AddWithValue("@balance", CStr(Convert.ToDouble(balStr.Substring(j1, j - j1))))
                cmd.Parameters.AddWithValue("@date1", CStr(DateTime.Now))
                cmd.Parameters.AddWithValue("@name1", If(accounts, ""))
                cmd.ExecuteNonQuery()
            Next
            con1.Close()
        End Using
    End Sub
    Sub insert1(ByVal str1 As String)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con1
            Dim rows(), cols() As String
            Dim amount, date1, drcr1, payee As String
            rows = str1.Split(New Char() {"~"c})
            ' Segment 0 is never imported. Columns 1 to 4 hold the date, payee, debit/credit
            ' marker and amount.
            For i = 1 To rows.Length() - 1
                cols = rows(i).Split(New Char() {"^"c})
                date1 = cols(1)
                payee = cols(2).Replace("&nbsp;", "").Replace("<BR>", "").Replace("'", "")
                drcr1 = cols(3).Replace("&nbsp;", "").Replace("<BR>", "")
                amount = cols(4).Replace("&nbsp;", "").Replace("<BR>", "").Replace("INR", "")
                Dim id As Integer
                id = getidcnt1() + 1
                ' Debits are stored in amount with credit1 set to '0', and credits the other way
                ' round. The matching row is deleted first, so running the import again replaces
                ' rows instead of duplicating them.
                If drcr1.ToUpper.Contains("DR") Then
                    cmd.CommandText = ""
                    cmd.CommandText = "Delete from tr1 where accounts1=@accounts1 and payee=@payee and date=@date and amount=@amount and credit1='0'"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@accounts1", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@payee", payee)
                    cmd.Parameters.AddWithValue("@date", CStr(Convert.ToDateTime(parsedate(date1))))
                    cmd.Parameters.AddWithValue("@amount", amount)
                    Try
                        ' A failed delete is only reported, and the insert that follows still
                        ' runs.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(cmd.CommandText & vbCrLf & ex.Message)

                    End Try
                    cmd.CommandText = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid) values(@payee,@date,@amount,'0',@accounts1,@fitid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@payee", payee)
                    cmd.Parameters.AddWithValue("@date", CStr(Convert.ToDateTime(parsedate(date1))))
                    cmd.Parameters.AddWithValue("@amount", amount)
                    cmd.Parameters.AddWithValue("@accounts1", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@fitid", id.ToString)
                Else
                    cmd.CommandText = "Delete from tr1 where accounts1=@accounts1 and payee=@payee and date=@date and amount='0' and credit1=@credit1"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@accounts1", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@payee", payee)
                    cmd.Parameters.AddWithValue("@date", CStr(Convert.ToDateTime(parsedate(date1))))
                    cmd.Parameters.AddWithValue("@credit1", amount)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(cmd.CommandText & vbCrLf & ex.Message)
                    End Try

                    cmd.CommandText = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid) values(@payee,@date,'0',@credit1,@accounts1,@fitid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@payee", payee)
                    cmd.Parameters.AddWithValue("@date", CStr(Convert.ToDateTime(parsedate(date1))))
                    cmd.Parameters.AddWithValue("@credit1", amount)
                    cmd.Parameters.AddWithValue("@accounts1", If(accounts, ""))
                    cmd.Parameters.AddWithValue("@fitid", id.ToString)
                End If
                ' This insert has no Try, so an error here ends the loop. The error reaches
                ' importicici1, and rows already written stay in the table.
                cmd.ExecuteNonQuery()
            Next
            con1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns max(id) from tr1. When the table is empty, max is DBNull, the conversion throws and
    ''' is swallowed, and the result stays 0.
    ''' </summary>
    Function getidcnt1() As Integer
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd As New SqlCeCommand
        cmd.Connection = con1
        getidcnt1 = 0
        cmd.CommandText = "Select max(id) from tr1"
        Dim dr1 As SqlCeDataReader
        dr1 = cmd.ExecuteReader()
        While dr1.Read()
            Try
                getidcnt1 = Convert.ToInt32(dr1.GetValue(0))
            Catch ex As Exception

            End Try
        End While
        dr1.Close()
        con1.Close()
    End Function
    ''' <summary>
    ''' Swaps the first two "/"-separated parts, so "a/b/c" becomes "b/a/c". Input with fewer than
    ''' three parts throws.
    ''' </summary>
    Function parsedate(ByVal date1 As String) As String
        Dim arr() As String
        arr = date1.Split(New Char() {"/"c})
        parsedate = arr(1) & "/" & arr(0) & "/" & arr(2)
    End Function
End Class
