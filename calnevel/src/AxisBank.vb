' Both classes sign in to the bank's web site through an AllPage1 browser wrapper, open the page
' for one account type, and read the balance table and then the statement table. Each scraped
' table comes back as one string, with rows split by "~" and cells by "^". The balance goes into
' the tbalances1 row whose name1 equals accounts, and the transactions go into the SQL Server
' Compact database. Axis12 stages transactions in temptr12, runs importrules1.updateall, and then
' empties the stage. AxisBank picks the account by scanning a WebBrowser document itself and
' writes straight into tr1. Both constructors run the whole import, so creating either object
' navigates the site and writes to the database.
Imports System.Data.SqlServerCe

''' <summary>
''' Imports one account into the temptr12 staging table, then hands the staged rows to importrules1
''' before clearing them.
''' </summary>
Public Class Axis12
    Public username As String
    Public password As String
    Public accountNumber As String
    Public accountType As String
    Public axis1 As AllPage1
    ''' <summary>
    ''' Account label written into the accounts column and used as the tbalances1 name1 key; Nothing
    ''' is sent as "".
    ''' </summary>
    Public accounts As String
    Public balance1 As Double
    ''' <summary>
    ''' Next fitid for a staged row, seeded from tr1's highest id and raised only after a successful
    ''' insert.
    ''' </summary>
    Public id1 As Integer
    ''' <summary>
    ''' Runs the full import, so id1 must be seeded before importAxisBank, whose insert1 reads it.
    ''' </summary>
    Public Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountNumber1 As String, ByVal accountType1 As String)
        username = username1
        password = password1
        accountNumber = accountNumber1
        accountType = accountType1
        accounts = accounts1
        axis1 = New AllPage1(False, 0)
        ' If tr1's highest id is 41, staged rows get fitid 42, 43 and so on; an empty tr1 starts
        ' them at 1.
        id1 = getidcnt1() + 1
        importAxisBank()
    End Sub
    Public Sub importAxisBank()
        axis1.navigateToWebPage("https://www.axisbank.co.in")
        axis1.setTextboxTextByName("CorporateSignonCorpId", username)
        axis1.setTextboxTextByName("CorporateSignonPassword", password)
        axis1.clickelementbyid("button1")
        ' The link text sought is the account type after an "&nbsp;" entity; credit cards open the
        ' "Statements" link instead.
        Dim accountType2 As String = "&nbsp;" & accountType
        If accountType = "Credit Card" Then
            accountType2 = "&nbsp;" & "Statements"
        End If
        axis1.clickLinkByInnerHTML(accountType2)
        ' The balance is read from table 25 on the account-type page, before any statement
        ' selection leaves that page.
        parsebalance1(axis1.parseTable(25))
        If accountType = "Credit Card" Then
            axis1.setAttributeByName("CreditCardNoList", "value", accountNumber)
            axis1.setattributebyid("CCStatementPeriod", "value", "last")
            axis1.clickElementByName("Action.CreditCard.StatementInquiry.CardStatement")
        Else
            If accountType = "Operative Accounts" Then
                axis1.setattributebyid("selectopt", "value", "Option.Accounts.QuerySelection")
                axis1.axisoperativeAccounts(accountNumber)
            Else
                axis1.axisNotOperativeAccounts(accountNumber)
            End If
        End If
        ' After Action.Go, Windows messages are pumped while axis1.isworking is true, so the
        ' browser can finish loading before the date field is set.
        axis1.clickElementByName("Action.Go")
        Do While axis1.isworking
            Application.DoEvents()
        Loop
        axis1.setdateTextBoxByName("txnSrcFromDate", "-", 3)
        axis1.clickElementByName("Action.Accounts.QuerySelection.QueryStatement")
        ' Transactions come from table 27 of the statement page, which the QueryStatement click
        ' opens.
        insert1(axis1.parseTable(27))
        Dim ir1 As New importrules1
        ir1.updateall()
        Dim db1 As New database1
        ' Clearing must stay after ir1.updateall(), the last step that sees the staged rows.
        db1.insertdata1("Delete from temptr12")
    End Sub
    ''' <summary>
    ''' Turns each statement row into a staged temptr12 row: cell 1 is the date, cell 2 the payee
    ''' markup, cell 4 the debit amount and cell 5 the credit.
    ''' </summary>
    Public Sub insert1(ByVal str1 As String)
        Using connection = New SqlCeConnection()
            connection.ConnectionString = My.Settings.Test11ConnectionString
            connection.Open()
            Dim command As New SqlCeCommand()
            command.Connection = connection
            Dim parts1 As String()
            Dim parts2 As String()
            Dim cell6 As String
            parts1 = str1.Split("~")
            ' Only the segments between the first and the last are read; "a~r1~r2~z" gives four
            ' parts and i runs 1 to 2. An empty string yields one part, so the loop does not run.
            For i = 1 To parts1.Length - 2
                Dim payee1 As String
                Dim date1 As String
                Dim amount1 As String
                Dim credit1 As String
                parts2 = parts1(i).Split("^")
                date1 = parts2(1).Replace("&nbsp;", "").Replace(" ", "")
                ' The payee starts 16 characters past "<DIV" and ends at "</DIV". With "<DIV" at
                ' index 10 and "</DIV" at 40, Substring(26, 14) is taken. If either marker is
                ' missing, Substring throws outside any Try and the import stops.
                payee1 = parts2(2).Substring(parts2(2).IndexOf("<DIV") + 16, parts2(2).IndexOf("</DIV") - parts2(2).IndexOf("<DIV") - 16).Replace("&nbsp; ", "").Replace("<BR>", "").Replace("'", "")
                amount1 = parts2(4).Replace("&nbsp;", "").Replace(" ", "")
                ' A blank debit or credit cell is stored as "0", not as an empty string.
                If amount1 = "" Then
                    amount1 = "0"
                End If
                credit1 = parts2(5).Replace("&nbsp;", "").Replace(" ", "")
                If credit1 = "" Then
                    credit1 = "0"
                End If
                cell6 = parts2(6).Replace("&nbsp;", "").Replace(" ", "")
                command.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date and amount=@amount and credit1=@credit1"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@accounts", If(accounts, ""))
                command.Parameters.AddWithValue("@payee", payee1)
                command.Parameters.AddWithValue("@date", CStr(date12(date1)))
                command.Parameters.AddWithValue("@amount", amount1)
                command.Parameters.AddWithValue("@credit1", credit1)
                Try
                Catch ex As Exception
                End Try

                Dim id As Integer
                id = getidcnt1() + 1
                ' The staged row's fitid comes from id1, not from the local id.
                command.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date,@amount,@credit1,@accounts,@fitid)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@payee", payee1)
                command.Parameters.AddWithValue("@date", CStr(date12(date1)))
                command.Parameters.AddWithValue("@amount", amount1)
                command.Parameters.AddWithValue("@credit1", credit1)
                command.Parameters.AddWithValue("@accounts", If(accounts, ""))
                command.Parameters.AddWithValue("@fitid", id1.ToString)

                ' Insert failures are swallowed, so one bad row does not stop the others, and id1
                ' advances only for rows that were stored.
                Try
                    command.ExecuteNonQuery()
                    id1 = id1 + 1
                Catch ex As Exception
                End Try
            Next
            connection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Swaps the first two "-" parts before conversion: "dd-mm-yyyy" becomes "mm/dd/yyyy", which
    ''' Convert.ToDateTime parses by the current culture's rules. Fewer than three parts throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function date12(ByVal date1 As String) As Date
        Dim parts() As String
        parts = date1.Split("-")
        Return Convert.ToDateTime(parts(1) & "/" & parts(0) & "/" & parts(2))
    End Function
    ''' <summary>
    ''' Finds each balance-table row that mentions accountNumber and writes its balance, with the
    ''' current time, to tbalances1.
    ''' </summary>
    Public Sub parsebalance1(ByVal str1 As String)
        Using connection As New SqlCeConnection()
            connection.ConnectionString = My.Settings.Test11ConnectionString
            connection.Open()
            Dim command As New SqlCeCommand()
            Dim parts1() As String
            Dim parts2() As String
            command.Connection = connection
            parts1 = str1.Split("~")
            For i = 1 To parts1.Length - 2
                Dim balance1 As String
                ' The match is a substring test over the whole row, so any row containing the
                ' number qualifies. If several match, each runs the update and the last one stays.
                If Not parts1(i).Contains(accountNumber) Then Continue For
                parts2 = parts1(i).Split("^")
                ' Takes the text between the first ">" and "</DIV>" of cell 6; "<DIV
                ' x>1234.50</DIV>" yields "1234.50".
                balance1 = parts2(6).Substring(parts2(6).IndexOf(">") + 1, parts2(6).IndexOf("</DIV>") - parts2(6).IndexOf(">") - 1)
                ' Only the row holding this account's number updates its tbalances1 row, keyed by
                ' accounts. If no row has that name1, nothing is written.
                command.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@balance", CStr(Convert.ToDouble(balance1)))
                command.Parameters.AddWithValue("@date1", CStr(Date.Now))
                command.Parameters.AddWithValue("@name1", If(accounts, ""))
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(command.CommandText & vbNewLine & ex.Message)
                End Try


                Dim id As Integer
                id = getidcnt1() + 1
                Try
                Catch ex As Exception
                    MsgBox(command.CommandText & vbNewLine & ex.Message)
                End Try

            Next
            connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns 0 when tr1 is empty. MAX over no rows yields DBNull, whose conversion throws and is
    ''' caught, leaving max1 at 0.
    ''' </summary>
    Public Function getidcnt1() As Integer
        ' Opens its own connection on each call, apart from any connection the caller already
        ' holds.
        Dim command As New SqlCeCommand
        Dim connection As New SqlCeConnection
        connection.ConnectionString = My.Settings.Test11ConnectionString
        connection.Open()
        command.Connection = connection
        Dim r1 As SqlCeDataReader
        Dim max1 As Integer
        max1 = 0
        ' Always reads tr1, even though Axis12 writes its rows to temptr12.
        command.CommandText = "Select max(id) from tr1"
        r1 = command.ExecuteReader()
        ' The aggregate returns one row, so the loop body runs once.
        While r1.Read()
            Try
                max1 = Convert.ToInt32(r1.GetValue(0))
            Catch ex As Exception

            End Try
        End While
        r1.Close()
        connection.Close()
        Return max1
    End Function
End Class
''' <summary>
''' Imports one account straight into tr1, choosing it from a dropdown by scanning the WebBrowser
''' document directly; no staging or import rules are applied.
''' </summary>
Public Class AxisBank
    ''' <summary>
    ''' Read directly for account selection after axis1 has opened the account-type page.
    ''' </summary>
    Public wb As WebBrowser
    Public username As String
    Public password As String
    Public accountNumber As String
    Public accountType As String
    Public axis1 As AllPage1
    Public accounts As String
    Public balance1 As Double
    Public Sub New(ByVal wb1 As WebBrowser, ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountNumber1 As String, ByVal accountType1 As String)
        wb = wb1
        username = username1
        password = password1
        accountNumber = accountNumber1
        accountType = accountType1
        accounts = accounts1
        axis1 = New AllPage1(False, 0)
        importAxisBank()
    End Sub
    Public Sub importAxisBank()
        axis1.navigateToWebPage("https://www.axisbank.co.in")
        ' A fixed 1.5-second block of the calling thread before the login fields are filled, not a
        ' wait on the page's load state.
        Threading.Thread.Sleep(1500)
        axis1.setTextboxTextByName("CorporateSignonCorpId", username)
        axis1.setTextboxTextByName("CorporateSignonPassword", password)
        axis1.clickelementbyid("button1")
        Dim accountType2 As String = "&nbsp;" & accountType
        If accountType = "Credit Card" Then
            accountType2 = "&nbsp;" & "Statements"
        End If
        axis1.clickLinkByInnerHTML(accountType2)
        parsebalance1(axis1.parseTable(25))
        If accountType = "Credit Card" Then
            axis1.setAttributeByName("CreditCardNoList", "value", accountNumber)
            axis1.setattributebyid("CCStatementPeriod", "value", "last")
            axis1.clickElementByName("Action.CreditCard.StatementInquiry.CardStatement")
        Else
            If accountType = "Operative Accounts" Then
                axis1.setattributebyid("selectopt", "value", "Option.Accounts.QuerySelection")
                ' Finds the select named userAccountIndex and sets its value to that of the first
                ' OPTION whose text contains accountNumber.
                For i = 0 To wb.Document.All.Count - 1 Step 1
                    Dim el1 As HtmlElement = wb.Document.All(i)
                    ' Elements without a tag name are skipped before their Name is read.
                    If Not el1.TagName Is Nothing Then
                        If el1.Name = "userAccountIndex" Then
                            Dim userAccountIndex1 As String = ""
                            Dim index1 As Integer = 0
                            For k = 0 To el1.GetElementsByTagName("OPTION").Count - 1
                                userAccountIndex1 = el1.GetElementsByTagName("OPTION")(k).InnerText
                                If userAccountIndex1.Contains(accountNumber) Then
                                    ' The option's value attribute is converted to Integer here,
                                    ' so a non-numeric value throws.
                                    index1 = el1.GetElementsByTagName("OPTION")(k).GetAttribute("value")
                                    el1.SetAttribute("value", index1)
                                    ' Exit For leaves only the option loop; the outer scan goes on
                                    ' to the remaining elements.
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            Else
                For i = 0 To wb.Document.All.Count - 1 Step 1
                    Dim el1 As HtmlElement = wb.Document.All(i)
                    If Not el1.TagName Is Nothing Then
                        If el1.Name = "userAccountIndex" Then
                            Dim userAccountIndex1 As String = ""
                            Dim index1 As Integer = 0
                            For k = 0 To el1.GetElementsByTagName("OPTION").Count - 1
                                userAccountIndex1 = el1.GetElementsByTagName("OPTION")(k).InnerText
                                If userAccountIndex1.Contains(accountNumber) Then
                                    index1 = el1.GetElementsByTagName("OPTION")(k).GetAttribute("value")
                                    el1.SetAttribute("value", index1)
                                    Exit For
                                End If
                            Next
                        End If
                        ' Runs for each element with a tag name, pumping messages whenever the
                        ' browser is busy.
                        Do While axis1.isworking
                            Application.DoEvents()
                        Loop
                        ' This Exit For ends the outer scan. If Options.SelectList comes before
                        ' userAccountIndex in the document, no account is chosen.
                        If el1.Name = "Options.SelectList" Then
                            el1.SetAttribute("value", "Option.Accounts.QuerySelection")
                            Exit For
                        End If
                    End If
                Next
            End If
        End If
        axis1.clickElementByName("Action.Go")
        Do While axis1.isworking
            Application.DoEvents()
        Loop
        axis1.setdateTextBoxByName("txnSrcFromDate", "-", 3)
        axis1.clickElementByName("Action.Accounts.QuerySelection.QueryStatement")
        insert1(axis1.parseTable(27))
    End Sub
    ''' <summary>
    ''' Removes any tr1 row with the same account, payee, date, debit and credit, then inserts the
    ''' row again, so re-importing an overlapping period replaces matching rows rather than adding
    ''' copies.
    ''' </summary>
    Public Sub insert1(ByVal str1 As String)
        Using connection = New SqlCeConnection()
            connection.ConnectionString = My.Settings.Test11ConnectionString
            connection.Open()
            Dim command As New SqlCeCommand()
            command.Connection = connection
            Dim parts1 As String()
            Dim parts2 As String()
            Dim cell6 As String
            parts1 = str1.Split("~")
            For i = 1 To parts1.Length - 2
                Dim payee1 As String
                Dim date1 As String
                Dim amount1 As String
                Dim credit1 As String
                parts2 = parts1(i).Split("^")
                date1 = parts2(1).Replace("&nbsp;", "").Replace(" ", "")
                payee1 = parts2(2).Substring(parts2(2).IndexOf("<DIV") + 16, parts2(2).IndexOf("</DIV") - parts2(2).IndexOf("<DIV") - 16).Replace("&nbsp; ", "").Replace("<BR>", "").Replace("'", "")
                amount1 = parts2(4).Replace("&nbsp;", "").Replace(" ", "")
                If amount1 = "" Then
                    amount1 = "0"
                End If
                credit1 = parts2(5).Replace("&nbsp;", "").Replace(" ", "")
                If credit1 = "" Then
                    credit1 = "0"
                End If
                cell6 = parts2(6).Replace("&nbsp;", "").Replace(" ", "")
                command.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date and amount=@amount and credit1=@credit1"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@accounts", If(accounts, ""))
                command.Parameters.AddWithValue("@payee", payee1)
                command.Parameters.AddWithValue("@date", CStr(date12(date1)))
                command.Parameters.AddWithValue("@amount", amount1)
                command.Parameters.AddWithValue("@credit1", credit1)
                ' Delete failures are ignored, and the insert below runs either way.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                Dim id As Integer
                ' fitid is tr1's highest id plus one, read fresh for every row; with a highest id
                ' of 41 this row gets "42".
                id = getidcnt1() + 1
                command.CommandText = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid) values(@payee,@date,@amount,@credit1,@accounts,@fitid)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@payee", payee1)
                command.Parameters.AddWithValue("@date", CStr(date12(date1)))
                command.Parameters.AddWithValue("@amount", amount1)
                command.Parameters.AddWithValue("@credit1", credit1)
                command.Parameters.AddWithValue("@accounts", If(accounts, ""))
                command.Parameters.AddWithValue("@fitid", id.ToString)
                ' Failed inserts are swallowed, so the loop goes on to the next row.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            connection.Close()
        End Using
    End Sub
    Public Function date12(ByVal date1 As String) As Date
        Dim parts() As String
        parts = date1.Split("-")
        Return Convert.ToDateTime(parts(1) & "/" & parts(0) & "/" & parts(2))
    End Function
    ''' <summary>
    ''' Same balance step as in Axis12: only rows containing accountNumber update the tbalances1 row
    ''' named by accounts.
    ''' </summary>
    Public Sub parsebalance1(ByVal str1 As String)
        Using connection As New SqlCeConnection()
            connection.ConnectionString = My.Settings.Test11ConnectionString
            connection.Open()
            Dim command As New SqlCeCommand()
            Dim parts1() As String
            Dim parts2() As String
            command.Connection = connection
            parts1 = str1.Split("~")
            For i = 1 To parts1.Length - 2
                Dim balance1 As String
                If Not parts1(i).Contains(accountNumber) Then Continue For
                parts2 = parts1(i).Split("^")
                ' Cell 6's text between the first ">" and "</DIV>" is the balance; a missing
                ' "</DIV>" makes Substring throw.
                balance1 = parts2(6).Substring(parts2(6).IndexOf(">") + 1, parts2(6).IndexOf("</DIV>") - parts2(6).IndexOf(">") - 1)
                command.CommandText = "Update tbalances1 set balance=@balance,date1=@date1 where name1=@name1"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@balance", CStr(Convert.ToDouble(balance1)))
                command.Parameters.AddWithValue("@date1", CStr(Date.Now))
                command.Parameters.AddWithValue("@name1", If(accounts, ""))
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(command.CommandText & vbNewLine & ex.Message)
                End Try


                Dim id As Integer
                id = getidcnt1() + 1
                Try
                Catch ex As Exception
                    MsgBox(command.CommandText & vbNewLine & ex.Message)
                End Try

            Next
            connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Works like Axis12.getidcnt1, so an empty tr1 gives 0 and this class's first fitid is 1.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim command As New SqlCeCommand
        Dim connection As New SqlCeConnection
        connection.ConnectionString = My.Settings.Test11ConnectionString
        connection.Open()
        command.Connection = connection
        Dim r1 As SqlCeDataReader
        Dim max1 As Integer
        max1 = 0
        command.CommandText = "Select max(id) from tr1"
        r1 = command.ExecuteReader()
        While r1.Read()
            Try
                max1 = Convert.ToInt32(r1.GetValue(0))
            Catch ex As Exception

            End Try
        End While
        r1.Close()
        connection.Close()
        Return max1
    End Function
End Class
