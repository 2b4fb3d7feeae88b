' Imports statement transactions from a web page into the local SQL Server Compact database. Each
' constructor stores the credentials and account fields and then runs importsbi1. importsbi1
' drives a page object through login, account selection and a three-month date range, then hands
' the '~' and '^' delimited text from parseTable to insert1. insert1 turns each row into a date,
' payee, amount, credit and balance and runs SQL built by string concatenation, while getidcnt1
' reads max(id) from tr1. sbi2 stages rows in temptr12, runs importrules1.updateall and then
' clears temptr12, whereas sbi3 writes into tr1; parse and getvaluessbiall1 only report HTML cells
' through message boxes.
Imports System.Data.SqlServerCe
Public Class sbi2
    ''' <summary>
    ''' accountnumber stays empty when the three-argument constructor is used, and importsbi1 passes
    ''' it to clickTableRowByInnerHTML unchanged.
    ''' </summary>
    Public username, password, accounts, accountnumber As String
    ''' <summary>
    ''' id1 is the next fitid written to temptr12. It starts one past max(id) in tr1, and insert1
    ''' advances it only after an insert succeeds.
    ''' </summary>
    Public id1 As Integer
    ''' <summary>
    ''' The constructor performs the whole import, so an exception from importsbi1 comes out of New
    ''' and no object is returned.
    ''' </summary>
    Public Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String)
        username = username1
        password = password1
        accounts = accounts1
        accountnumber = ""
        id1 = getidcnt1() + 1
        importsbi1()
    End Sub
    Public Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountnumber1 As String)
        username = username1
        password = password1
        accounts = accounts1
        accountnumber = accountnumber1
        id1 = getidcnt1() + 1
        importsbi1()
    End Sub
    ''' <summary>
    ''' Each page call acts on the page left by the one before it, so login, account choice, dates
    ''' and submit must keep this order.
    ''' </summary>
    Public Sub importsbi1()
        Dim ap1 As New AllPage1(False, 0)
        ap1.navigateToWebPage("https://www.onlinesbi.com/retail/login.htm")
        ap1.setTextboxTextByName("userName", username)
        ap1.setTextboxTextByName("password", password)
        ap1.clickelementbyid("Button2")
        ap1.clickLinkByIndex(18)
        ap1.clickTableRowByInnerHTML(accountnumber)
        Dim startdate As Date
        ' Day, month and year are joined with '/' and no zero padding, so the fifth day of March
        ' is sent as 5/3/ followed by the year.
        startdate = Date.Now.AddMonths(-3)
        Dim enddate As Date
        enddate = Date.Now
        ap1.setTextBoxTextByID("startdate", startdate.Day & "/" & startdate.Month & "/" & startdate.Year)
        ap1.setTextBoxTextByID("enddate", enddate.Day & "/" & enddate.Month & "/" & enddate.Year)
        ap1.clickElementByName("Submit3")
        Dim error1 As Exception = Nothing
        Try
            Me.insert1(ap1.parseTable(13))
        Catch ex As Exception
            error1 = ex
        End Try
        ' updateall runs while temptr12 still holds the rows just inserted. The delete below
        ' empties temptr12 only afterwards; a failure in insert1 is then thrown to the caller.
        Dim ir1 As New importrules1
        ir1.updateall()
        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
        If error1 IsNot Nothing Then Throw error1
    End Sub
    ''' <summary>
    ''' All rows share one connection; the Using block closes it even when a parse error ends the
    ''' loop early.
    ''' </summary>
    Public Sub insert1(ByVal str1 As String)
        ' Rows are separated by '~' and cells by '^'. The loop starts at index 2, so the first two
        ' '~' segments are never stored, and stops before the empty piece after the last '~'.
        Dim rows1() As String = str1.Split(Chr(126))
        Dim bal1 As String = ""
        Dim balance1 As Double
        Using con1 As New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            ' For input "a~b~r1~r2~" the split gives five pieces, so i1 takes 2 and 3 and only r1
            ' and r2 are handled.
            For i1 As Integer = 2 To rows1.Length - 2 Step 1
                ' Each row needs at least six '^' cells. With fewer, indexing cells1 throws, and
                ' that exception leaves insert1.
                Dim cells1() As String = rows1(i1).Split(Chr(94))
                Dim date1 As Date
                ' The date is the text before the first '<' once "&nbsp; " is removed, parsed in
                ' the current culture. A cell with no '<' makes Substring throw, and nothing
                ' inside insert1 catches it, so the rows after it are not stored.
                date1 = Convert.ToDateTime(cells1(0).Replace("&nbsp; ", "").Substring(0, cells1(0).Replace("&nbsp; ", "").IndexOf("<")))
                Dim payee1, amount, credit1 As String
                payee1 = cells1(1).Replace("&nbsp; ", "").Replace("<BR>", "")
                ' Cells 3, 4 and 5 hold amount, credit and balance. Cell 2 is never read. Amount and
                ' credit lose their thousands separators.
                amount = cells1(3).Replace("&nbsp; ", "").Replace("<BR>", "").Replace(",", "")
                credit1 = cells1(4).Replace("&nbsp; ", "").Replace("<BR>", "").Replace(",", "")
                bal1 = cells1(5).Replace("&nbsp; ", "").Replace("<BR>", "")
                ' The delete matches on account, payee, date, amount and credit, with single
                ' quotes doubled in the text values; date1 is written in its default string form.
                cmd1.CommandText = "Delete from tr1 where accounts1='" & Replace(accounts, "'", "''") & "' and payee='" & Replace(payee1, "'", "''") & "' and date='" & date1 & "' and amount='" & Replace(amount, "'", "''") & "' and credit1='" & Replace(credit1, "'", "''") & "'"
                Try
                Catch ex As Exception
                    MsgBox(cmd1.CommandText & vbNewLine & ex.Message)
                End Try
                Dim idnew1 As Integer
                idnew1 = getidcnt1() + 1
                ' fitid comes from id1, not from a fresh max(id), so numbering carries on from the
                ' value set in the constructor.
                cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values('" & Replace(payee1, "'", "''") & "','" & date1 & "','" & Replace(amount, "'", "''") & "','" & Replace(credit1, "'", "''") & "','" & Replace(accounts, "'", "''") & "','" & id1.ToString & "')"
                ' When an insert fails, the error is discarded and id1 is not advanced, so the
                ' next row takes the same fitid.
                Try
                    cmd1.ExecuteNonQuery()
                    id1 += 1
                Catch ex As Exception
                End Try
                ' The balance update runs for each row, so tbalances1 keeps the balance of the
                ' last row whose cell converts to a Double. A non-numeric cell skips the update
                ' for that row only.
                Try
                    balance1 = Convert.ToDouble(bal1)
                    cmd1.CommandText = "Update tbalances1 set balance='" & balance1 & "',date1='" & Date.Now & "' where name1='" & Replace(accounts, "'", "''") & "'"
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next i1
            con1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns max(id) from tr1, or 0 when tr1 is empty: the NULL result fails conversion and maxid1
    ''' stays 0.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim con1 As New SqlCeConnection()
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        Dim maxid1 As Integer = 0
        cmd1.CommandText = "Select max(id) from tr1"
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader()
        ' An aggregate with no grouping returns a single row, so this loop runs once.
        While dr1.Read()
            Try
                maxid1 = Convert.ToInt32((dr1.GetValue(0)))
            Catch ex As Exception
            End Try
        End While
        dr1.Close()
        con1.Close()
        Return maxid1
    End Function
    ''' <summary>
    ''' Cuts the text at each "&lt;TR" and passes segments that have two "&lt;TD" and no "&lt;A" to
    ''' getvaluessbiall1. cnt1 counts the segments visited.
    ''' </summary>
    Public Sub parse(ByVal str1 As String)
        Dim cnt1, firstpos, finalpos As Integer
        finalpos = 0
        Dim row1 As String = ""
        cnt1 = 0
        firstpos = 0
        ' When no further "<TR" exists, IndexOf returns -1 and Substring gets a negative length
        ' and throws, so the loop ends through the Catch.
        While (finalpos < str1.Length - 12)
            Try
                finalpos = str1.IndexOf("<TR", finalpos)
                row1 = str1.Substring(firstpos, finalpos - firstpos)
                ' The search starts one past the first "<TD" so that it finds a second one. A
                ' segment therefore needs at least two cells.
                If row1.IndexOf("<TD", row1.IndexOf("<TD") + 1) > 0 Then
                    If row1.Contains("<A") = False Then
                        getvaluessbiall1(row1)
                    End If
                End If
                firstpos = finalpos
                finalpos = finalpos + 1
                cnt1 += 1
                If finalpos = -1 Or finalpos = 0 Then
                    Exit While
                End If
            Catch ex As Exception
                Exit While
            End Try
        End While
        MsgBox(cnt1)
    End Sub
    ''' <summary>
    ''' Takes the text of the first six cells in order. Each cell is found as the next "&lt;TD", its
    ''' closing '&gt;' and the "&lt;/TD&gt;" after that.
    ''' </summary>
    Public Sub getvaluessbiall1(ByVal str1 As String)
        'string format is <TD>.....</TD>
        Dim firstpos, secondpos As Integer
        firstpos = 0
        secondpos = 0
        Dim cell1 As String = ""
        Dim joined1 As String
        Dim col1 As Integer = 0
        For i As Integer = 0 To 5 Step 1
            secondpos = str1.IndexOf("<TD", firstpos + 1)
            firstpos = (secondpos + 1)
            secondpos = str1.IndexOf(">", firstpos)
            firstpos = secondpos
            secondpos = str1.IndexOf("</TD>", firstpos + 1)
            cell1 = str1.Substring(firstpos + 1, secondpos - firstpos - 1)
            firstpos = secondpos
            ' The sixth cell loses its first character, and the fifth cell loses its <BR> tags.
            If col1 = 5 Then
                cell1 = cell1.Substring(1)
            ElseIf col1 = 4 Then
                cell1 = cell1.Replace("<BR>", "")
            End If
            ' joined1 starts as Nothing, which & treats as empty, so six cells a to f give
            ' "a,b,c,d,e,f," with a trailing comma.
            joined1 &= cell1 & ","
            col1 += 1
        Next i

        MsgBox(joined1)
    End Sub
End Class

''' <summary>
''' Runs the same import through a WebBrowser supplied by the caller and writes each row into tr1,
''' with no staging table.
''' </summary>
Public Class sbi3
    Public WebBrowser1 As WebBrowser
    Public username, password, accounts, accountnumber As String
    ''' <summary>
    ''' As in sbi2, the constructor runs the whole import, and any failure leaves New.
    ''' </summary>
    Public Sub New(ByVal wb1 As WebBrowser, ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountnumber1 As String)
        WebBrowser1 = wb1
        username = username1
        password = password1
        accounts = accounts1
        accountnumber = accountnumber1
        importsbi1()
    End Sub

    Public Sub importsbi1()
        Dim ap1 As New AllPage2(WebBrowser1)
        ap1.navigateToWebPage("https://www.onlinesbi.com/retail/login.htm")
        ap1.setTextboxTextByName("userName", username)
        ap1.setTextboxTextByName("password", password)
        ap1.clickelementbyid("Button2")
        ap1.clickLinkByIndex(18)
        ap1.clicktableindex(accountnumber)
        Dim startdate As Date
        startdate = Date.Now.AddMonths(-3)
        Dim enddate As Date
        enddate = Date.Now
        ap1.setTextBoxTextByID("startdate", startdate.Day & "/" & startdate.Month & "/" & startdate.Year)
        ap1.setTextBoxTextByID("enddate", enddate.Day & "/" & enddate.Month & "/" & enddate.Year)
        ap1.clickElementByName("Submit3")
        ' Any failure goes to the caller unchanged, and nothing runs after it.
        Try
            Me.insert1(ap1.parseTable(13))
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub insert1(ByVal str1 As String)
        Dim rows1() As String = str1.Split(Chr(126))
        Dim bal1 As String = ""
        Dim balance1 As Double
        Using con1 As New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            For i1 As Integer = 2 To rows1.Length - 2 Step 1
                Dim cells1() As String = rows1(i1).Split(Chr(94))
                Dim date1 As Date
                date1 = Convert.ToDateTime(cells1(0).Replace("&nbsp; ", "").Substring(0, cells1(0).Replace("&nbsp; ", "").IndexOf("<")))
                Dim payee1, amount, credit1 As String
                payee1 = cells1(1).Replace("&nbsp; ", "").Replace("<BR>", "")
                amount = cells1(3).Replace("&nbsp; ", "").Replace("<BR>", "").Replace(",", "")
                credit1 = cells1(4).Replace("&nbsp; ", "").Replace("<BR>", "").Replace(",", "")
                bal1 = cells1(5).Replace("&nbsp; ", "").Replace("<BR>", "")
                ' This delete runs before each insert. It removes a row in tr1 with the same
                ' account, payee, date, amount and credit, so importing an overlapping range does
                ' not add that row twice.
                cmd1.CommandText = "Delete from tr1 where accounts1='" & Replace(accounts, "'", "''") & "' and payee='" & Replace(payee1, "'", "''") & "' and date='" & date1 & "' and amount='" & Replace(amount, "'", "''") & "' and credit1='" & Replace(credit1, "'", "''") & "'"
                Try
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(cmd1.CommandText & vbNewLine & ex.Message)
                End Try
                Dim id1 As Integer
                ' fitid is one past the current max(id) in tr1, read again for each row.
                id1 = getidcnt1() + 1
                cmd1.CommandText = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid) values('" & Replace(payee1, "'", "''") & "','" & date1 & "','" & Replace(amount, "'", "''") & "','" & Replace(credit1, "'", "''") & "','" & Replace(accounts, "'", "''") & "','" & id1.ToString & "')"
                Try
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    balance1 = Convert.ToDouble(bal1)
                    cmd1.CommandText = "Update tbalances1 set balance='" & balance1 & "',date1='" & Date.Now & "' where name1='" & Replace(accounts, "'", "''") & "'"
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next i1
            con1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns max(id) from tr1; the value stays 0 when the result is NULL and does not convert.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim con1 As New SqlCeConnection()
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        Dim maxid1 As Integer = 0
        cmd1.CommandText = "Select max(id) from tr1"
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader()
        While dr1.Read()
            Try
                maxid1 = Convert.ToInt32((dr1.GetValue(0)))
            Catch ex As Exception
            End Try
        End While
        dr1.Close()
        con1.Close()
        Return maxid1
    End Function

    ''' <summary>
    ''' Same HTML walk as sbi2.parse: it ends when no "&lt;TR" remains and then shows the count.
    ''' </summary>
    Public Sub parse(ByVal str1 As String)
        Dim cnt1, firstpos, finalpos As Integer
        finalpos = 0
        Dim row1 As String = ""
        cnt1 = 0
        firstpos = 0
        While (finalpos < str1.Length - 12)
            Try
                finalpos = str1.IndexOf("<TR", finalpos)
                row1 = str1.Substring(firstpos, finalpos - firstpos)
                If row1.IndexOf("<TD", row1.IndexOf("<TD") + 1) > 0 Then
                    If row1.Contains("<A") = False Then
                        getvaluessbiall1(row1)
                    End If
                End If
                firstpos = finalpos
                finalpos = finalpos + 1
                cnt1 += 1
                If finalpos = -1 Or finalpos = 0 Then
                    Exit While
                End If
            Catch ex As Exception
                Exit While
            End Try
        End While
        MsgBox(cnt1)
    End Sub
    ''' <summary>
    ''' Same cell extraction as sbi2.getvaluessbiall1, with the same trimming of the fifth and sixth
    ''' cells.
    ''' </summary>
    Public Sub getvaluessbiall1(ByVal str1 As String)
        'string format is <TD>.....</TD>
        Dim firstpos, secondpos As Integer
        firstpos = 0
        secondpos = 0
        Dim cell1 As String = ""
        Dim joined1 As String
        Dim col1 As Integer = 0
        For i As Integer = 0 To 5 Step 1
            secondpos = str1.IndexOf("<TD", firstpos + 1)
            firstpos = (secondpos + 1)
            secondpos = str1.IndexOf(">", firstpos)
            firstpos = secondpos
            secondpos = str1.IndexOf("</TD>", firstpos + 1)
            cell1 = str1.Substring(firstpos + 1, secondpos - firstpos - 1)
            firstpos = secondpos
            If col1 = 5 Then
                cell1 = cell1.Substring(1)
            ElseIf col1 = 4 Then
                cell1 = cell1.Replace("<BR>", "")
            End If
            joined1 &= cell1 & ","
            col1 += 1
        Next i

        MsgBox(joined1)
    End Sub
End Class
