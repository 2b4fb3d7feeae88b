' Drives AllPage1 through a banking site's sign-in and account pages, records the account balance
' in tbalances1, then submits a statement choice and stages the parsed transaction table in
' temptr12. importrules1.updateall then runs, and temptr12 is emptied even when the import failed.
' getidcnt1 supplies the largest tr1 id, which seeds the fitid written on each staged row. The
' constructor runs all of this, so creating an instance performs the whole import.
Imports System.Data.SqlServerCe
Public Class boa1

    Public username As String
    Public password As String
    Public accountNumber As String
    Public accountType As String
    Public a As AllPage1
    Public state As String
    Public accounts As String
    Public mi1 As Integer
    ''' <summary>
    ''' Next fitid to stamp on a staged row; it starts one above the largest tr1 id and grows by one
    ''' for each row inserted.
    ''' </summary>
    Public id1 As Integer

    Sub New(ByVal username1 As String, ByVal password1 As String, ByVal accounts1 As String, ByVal accountNumber1 As String, ByVal accountType1 As String, ByVal state1 As String, ByVal m1 As Integer)
        Me.username = username1
        Me.id1 = getidcnt1() + 1
        Me.password = password1
        Me.accountNumber = accountNumber1
        Me.accountType = accountType1
        Me.a = New AllPage1(False, 0)
        Me.state = state1
        Me.accounts = accounts1
        Me.mi1 = m1
        ' The loop runs once with i = 12, so importBOA always sees mi1 = 12, whatever m1 was
        ' passed.
        For i As Integer = 12 To 12

            Me.mi1 = i
            Me.importBOA()
        Next


    End Sub

    Sub importBOA()

        a.navigateToWebPage("www.bankofamerica.com")
        a.setTextBoxTextByID("id", username)
        a.setboastate1(state)
        a.clickLinkByIndex(20)
        a.setTextBoxTextByID("passcode", password)
        a.clickLinkByIndex(2)

        a.clickLinkBylast4digits(accountNumber)


        Dim balanceStr As String = a.getTableTextByIndex(0)
        ' Takes the text after the first "<TD>" up to the next "</TD", skipping the tag plus one
        ' more character. For example "<TD>$1,234.50</TD>" starts at 5 and ends at 13, giving
        ' "1,234.50".
        Me.updatebalance1(balanceStr.Substring(balanceStr.IndexOf("<TD>") + 5, balanceStr.IndexOf("</TD", balanceStr.IndexOf("<TD>") + 5) - (balanceStr.IndexOf("<TD>") + 5)))
        a.setattributebyid("statementSelectorTop", "value", mi1.ToString())

        a.submitFormByIndex(2)

        Dim error1 As Exception = Nothing
        Try
            ' A failed parse or insert still lets the rules run and the staging table be emptied,
            ' and is then thrown to the caller.
            insert1(a.parseTable(6))
        Catch ex As Exception
            error1 = ex
        End Try
        Dim ir1 As New importrules1

        ' Order matters: updateall runs while temptr12 still holds the new rows, and the Delete
        ' clears them only afterwards.
        ir1.updateall()

        Dim db1 As New database1


        db1.insertdata1("Delete from temptr12")
        If error1 IsNot Nothing Then Throw error1

    End Sub
    Sub updatebalance1(ByVal balance1 As String)
        Using con1 As SqlCeConnection = New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            ' Credit accounts are stored negated, and the implicit string arithmetic turns
            ' "250.00" into "-250".
            If Me.accountType.Contains("Credit") Then
                balance1 = balance1 * -1
            End If
            ' Only the tbalances1 row whose name1 equals accounts changes; the balance and the
            ' current time go into the SQL text formatted in the current culture. A failed update
            ' is ignored, so the import goes on.
            cmd1.CommandText = "Update tbalances1 set balance='" & Convert.ToDouble(balance1) & "',date1='" & DateTime.Now() & "' where name1=@name1"
            cmd1.Parameters.AddWithValue("@name1", If(accounts, ""))
            Try
                cmd1.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            con1.Close()
        End Using
    End Sub
    Sub insert1(ByVal str1 As String)
        Using con1 As SqlCeConnection = New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            Dim rows1() As String = str1.Split(CChar("~"))
            ' Segment 0 is skipped because rows follow each "~", and so is the empty piece after the
            ' last "~". Fields split on "^": 0 holds the date after "</A>", 1 the payee link, 3 the
            ' amount (thousands separators removed).
            For i As Integer = 1 To rows1.Length - 2
                Dim fields1() As String = rows1(i).Split("^")
                ' The date is everything after the first "</A>" in field 0, and Convert.ToDateTime
                ' parses it when the parameter is added.
                Dim date1 As String = fields1(0).Substring(fields1(0).IndexOf("</A>") + 4)
                Dim payee1 As String = fields1(1)
                Try


                    ' Keeps the link text between the first ">" and "</A>" and removes spaces,
                    ' breaks and apostrophes. A field with no link makes Substring throw, so
                    ' payee1 keeps the raw field.
                    payee1 = fields1(1).Substring(fields1(1).IndexOf(">") + 1, fields1(1).IndexOf("</A>") - (fields1(1).IndexOf(">") + 1)).Replace("&nbsp;", "").Replace("<BR>", "").Replace("'", "")
                Catch ex As Exception

                End Try
                Dim amount As String = fields1(3).Replace("&nbsp;", "").Replace("<BR>", "").Replace("INR", "").Replace("$", "").Replace(",", "")
                Dim id2 As Integer = Me.getidcnt1() + 1
                ' A positive amount is staged in amount with credit1 '0'. Anything else is negated
                ' and staged in credit1 with amount '0', so "-45.20" becomes credit1 45.2.
                If amount > 0 Then
                    'credit
                    'insert transaction into temp table
                    cmd1.CommandText = ""
                    cmd1.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date1 and amount=@amount and credit1='0'"
                    Try

                    Catch ex As Exception


                    End Try
                    ' fitid is id1 for this row, so the rows of one import get consecutive values.
                    cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,@amount,'0',@accounts,'" & id1.ToString() & "')"
                Else
                    amount = amount * -1
                    cmd1.CommandText = "Delete from tr1 where accounts1=@accounts and payee=@payee and date=@date1 and amount='0' and credit1=@amount"
                    Try

                    Catch ex As Exception

                    End Try

                    cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@payee,@date1,'0',@amount,@accounts,'" & id1.ToString() & "')"
                End If
                ' cmd1 is reused for every row, so the previous row's parameters must be cleared
                ' first.
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@payee", payee1)
                cmd1.Parameters.AddWithValue("@accounts", If(accounts, ""))
                cmd1.Parameters.AddWithValue("@date1", Convert.ToDateTime(date1))
                cmd1.Parameters.AddWithValue("@amount", If(amount, ""))
                cmd1.ExecuteNonQuery()
                Me.id1 += 1
            Next

            con1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns the largest tr1 id, or 0 for an empty table, because max(id) is then NULL and the
    ''' failed conversion is ignored.
    ''' </summary>
    Function getidcnt1() As Integer
        Dim cmd1 As SqlCeCommand
        Dim con1 As SqlCeConnection = New SqlCeConnection()
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()

        cmd1 = New SqlCeCommand
        cmd1.Connection = con1
        Dim idcnt As Integer = 0
        cmd1.CommandText = "Select max(id) from tr1"

        Dim myreader1 As SqlCeDataReader = cmd1.ExecuteReader()
        While myreader1.Read()
            Try
                idcnt = Convert.ToInt32(myreader1.GetValue(0))
            Catch ex As Exception

            End Try
        End While
        myreader1.Close()
        con1.Close()
        Return idcnt

    End Function

End Class
