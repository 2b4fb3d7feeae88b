Imports System.Data.SqlServerCe
Public Class mprofilesall1
    ''' <summary>
    ''' Multiplier applied to every money column copied by the load methods, such as amounts,
    ''' balances, prices and commissions; category budgets are not scaled. It is a Double field, so
    ''' it stays 0 until a caller sets it, and then every scaled value copies as 0. Example: a
    ''' stored amount of 12.50 with cconv1 = 2 is inserted as 25.
    ''' </summary>
    Public cconv1 As Double
    ''' <summary>
    ''' Two shared connections that stay open between calls. con12 uses the Test11 settings string
    ''' and is the only connection insertdata and insertvalues write through. con121 uses the Test12
    ''' settings string and is the one the asset-to-friends load chain reads from.
    ''' </summary>
    Public con121, con12 As New SqlCeConnection
    ''' <summary>
    ''' Opens both shared connections at construction, so an instance is usable only once both
    ''' databases are reachable. A failed Open throws out of New. closecon1 is the matching
    ''' teardown.
    ''' </summary>
    Sub New()
        con12.ConnectionString = My.Settings.Test11ConnectionString
        con12.Open()
        con121.ConnectionString = My.Settings.Test12ConnectionString
        con121.Open()
    End Sub
    ''' <summary>
    ''' Returns True when a row stored for this login matches the password. Each matching row is
    ''' checked in turn, so a single match is enough. It reads from the Test12 database through its
    ''' own short-lived connection, not the shared ones.
    ''' </summary>
    Public Function checkprofile(ByVal login1 As String, ByVal password1 As String) As Boolean
        Dim check As Boolean = False
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select profiles1, password from tblprofilesall1 where profiles1=@login1"
            ' A Nothing login is sent as an empty string, so the query still runs and matches only
            ' rows whose profile is ''.
            cmd1.Parameters.AddWithValue("@login1", If(login1, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' Column 1 holds the stored password value. It is passed to
                ' profilesall11.hashpassword1 together with the typed password, and the result
                ' must equal that stored value exactly.
                If profilesall11.hashpassword1(password1, dr1.GetString(1)) = dr1.GetString(1) Then
                    check = True
                End If
            End While
            dr1.Close()
            con.Close()
            ' The login is recorded whatever the check returned. Every load method filters on this
            ' setting, so it decides whose rows later copies pick up.
            My.Settings.profile = login1
        End Using
        Return check
    End Function
    ''' <summary>
    ''' Registers a new profile in the Test12 database when the login is not already present. It
    ''' returns True when a row was inserted and False when the login already existed.
    ''' </summary>
    Public Function insertdata1(ByVal login1 As String, ByVal password1 As String) As Boolean
        Dim nouser As Boolean = True
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select profiles1, password from tblprofilesall1 where profiles1=@login1"
            cmd1.Parameters.AddWithValue("@login1", If(login1, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' Any row returned by the lookup whose profile text equals login1 marks the login
                ' as taken. An empty result leaves nouser True.
                If dr1.GetString(0) = login1 Then
                    nouser = False
                End If
            End While
            dr1.Close()
            'insert
            If nouser = True Then
                ' The same command is reused for the insert, so the @login1 parameter already
                ' attached for the lookup supplies the profile value. Only @password1 has to be
                ' added.
                cmd1.CommandText = "insert into tblprofilesall1 (profiles1,password) values(@login1,@password1)"
                ' The stored value is the output of profilesall11.hashpassword1 on the typed
                ' password, with Nothing treated as an empty string. checkprofile later compares
                ' against this stored value.
                cmd1.Parameters.AddWithValue("@password1", profilesall11.hashpassword1(If(password1, "")))
                cmd1.ExecuteNonQuery()
            End If
            con.Close()
        End Using
        Return nouser
    End Function
    ''' <summary>
    ''' Copies the current profile's tr1 rows from the Test12 database into tr1 through con12,
    ''' scaling amount and credit1 by cconv1. Reading uses a private connection, and each row is
    ''' written separately through insertvalues.
    ''' </summary>
    Sub loadtr1(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tr1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con

            ' These updates fill NULLs with '' or 0 in the source table before reading. They act
            ' on every row of tr1, not only on the current profile's rows.
            cmd1.CommandText = "UPDATE tr1 SET description = '' WHERE (description Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET category = '' WHERE (category Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET links = '' WHERE (links Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET description = '' WHERE (description Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET essentials1 = '' WHERE (essentials1 Is NULL)"
            cmd1.ExecuteNonQuery()
            ' Without this, a NULL amount would reach Convert.ToDecimal as an empty string from
            ' DBNull.ToString and throw a FormatException.
            cmd1.CommandText = "UPDATE tr1 SET amount = 0 WHERE (amount Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET credit1 = 0 WHERE (credit1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select payee, date, description,category,amount,credit1 from tr1 where profiles1='" & My.Settings.profile & "'"
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1 from tr1 where profiles1='" & My.Settings.profile & "'"
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links from tr1 where profiles1='" & My.Settings.profile & "'"

            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links,accounts1 from tr1 where profiles1='" & My.Settings.profile & "'"


            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links,accounts1 from tr1 where profiles1='" & My.Settings.profile & "'"

            ' This is the query the reader actually executes. It selects eleven columns, which are
            ' passed in order as @p0 to @p10.
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links,accounts1,date1,fitid from tr1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' Conversions run here, before insertvalues and outside its Try. A value that
                ' cannot be converted, such as a NULL date1 read with GetDateTime, throws and ends
                ' the whole copy. Rows already written stay in place.
                insertvalues("insert into tr1(payee,date,description,category,amount,credit1,essentials1,links,accounts1,date1,fitid) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)", dr1.GetValue(0).ToString, Convert.ToDateTime(dr1.GetValue(1)), dr1.GetValue(2).ToString, dr1.GetValue(3).ToString, Convert.ToDecimal(dr1.GetValue(4).ToString) * cconv1, Convert.ToDecimal(dr1.GetValue(5)) * cconv1, dr1.GetValue(6).ToString, dr1.GetValue(7).ToString, dr1.GetValue(8).ToString, dr1.GetDateTime(9), dr1.GetValue(10).ToString)
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Copies the profile's tr11 rows the same way tr1 is copied, with the same NULL filling in the
    ''' source. The amount and credit1 columns are scaled by cconv1.
    ''' </summary>
    Sub loadtr11(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tr11"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con

            cmd1.CommandText = "UPDATE tr11 SET description = '' WHERE (description Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET category = '' WHERE (category Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET links = '' WHERE (links Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET description = '' WHERE (description Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET essentials1 = '' WHERE (essentials1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET amount = 0 WHERE (amount Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr11 SET credit1 = 0 WHERE (credit1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select payee, date, description,category,amount,credit1 from tr11 where profiles1='" & My.Settings.profile & "'"
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1 from tr11 where profiles1='" & My.Settings.profile & "'"
            ' Only eight columns are read, so indexes 0 to 7 map directly to @p0 to @p7.
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links from tr11 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))


            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tr11(payee,date,description,category,amount,credit1,essentials1,link) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)", dr1.GetValue(0).ToString, Convert.ToDateTime(dr1.GetValue(1)), dr1.GetValue(2).ToString, dr1.GetValue(3).ToString, Convert.ToDecimal(dr1.GetValue(4).ToString) * cconv1, Convert.ToDecimal(dr1.GetValue(5)) * cconv1, dr1.GetValue(6).ToString, dr1.GetValue(7).ToString)
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Copies the profile's category budgets into category1. Budgets are copied without the cconv1
    ''' scaling.
    ''' </summary>
    Sub loadcategory1(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from category1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            ' NULL budgets become 0 first, because the row loop parses the budget from its text
            ' and an empty string would throw.
            cmd1.CommandText = "UPDATE category1 SET budget = 0 WHERE (budget Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select category,budget from category1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into category1 (category,budget) values(@p0,@p1)", dr1.GetValue(0).ToString, Convert.ToDecimal(dr1.GetValue(1).ToString))
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Copies the profile's payee-to-category rules. When that copy finishes, it goes on to load
    ''' essentials1.
    ''' </summary>
    Sub loadrules1(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from rules1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select payee,category from rules1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' GetString needs non-NULL text in both columns. A NULL payee or category throws,
                ' which stops this copy and skips the loadessentials1 call below.
                insertvalues("insert into rules1 (payee, category) values(@p0,@p1)", dr1.GetString(0), dr1.GetString(1))
            End While
            dr1.Close()
            con.Close()
        End Using
        loadessentials1()
    End Sub
    ''' <summary>
    ''' Copies the profile's essentials1 payee and category pairs. It has the same non-NULL
    ''' requirement on both columns as the rules copy.
    ''' </summary>
    Sub loadessentials1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from essentials1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select payee,category from essentials1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into essentials1 (payee, category) values(@p0,@p1)", dr1.GetString(0), dr1.GetString(1))
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Copies the profile's tax rows into the tax table through con12.
    ''' </summary>
    Sub loadtax1(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tax"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            ' short1 is filled with '' in advance because GetString below rejects NULL. taxp1 gets
            ' no such filling, so it must already be non-NULL.
            cmd1.CommandText = "UPDATE tax SET short1 = '' WHERE (short1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select taxp1,short1 from tax where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tax (taxp1,short1) values(@p0,@p1)", dr1.GetString(0), dr1.GetString(1))
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Copies the profile's payee tax rows. It is also the entry point for the rest of the load: it
    ''' triggers the family chain, which runs through assets, bills, payee rules, friends and
    ''' securities, and then loads balances.
    ''' </summary>
    Sub loadtaxr1(ByVal login1 As String)
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tax1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select payee,tax from tax1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tax1 (payee,tax) values(@p0,@p1)", dr1.GetString(0), dr1.GetString(1))
            End While
            dr1.Close()
            con.Close()
        End Using
        ' loadfam1 runs the whole con121 chain before loadbalances1 starts, so a failure anywhere
        ' in that chain also prevents the balances from being copied.
        loadfam1()
        loadbalances1()
    End Sub

    ''' <summary>
    ''' Copies the profile's account balances, scaling each balance by cconv1.
    ''' </summary>
    Sub loadbalances1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tbalances1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select acctid,balance,date1,type1,name1 from tbalances1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' The insert lists name1 before type1 while the select reads type1 first.
                ' GetValue(4) is therefore passed as @p3 and GetValue(3) as @p4 to keep each value
                ' in its own column.
                insertvalues("insert into tbalances1 (acctid,balance,date1,name1,type1) values(@p0,@p1,@p2,@p3,@p4)", dr1.GetValue(0).ToString, Convert.ToDecimal(dr1.GetValue(1).ToString) * cconv1, Convert.ToDateTime(dr1.GetValue(2)), dr1.GetValue(4).ToString, dr1.GetValue(3).ToString)
            End While
            dr1.Close()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Copies the profile's family rows, matching on the profiles1 column, and then starts the
    ''' asset load chain.
    ''' </summary>
    Sub loadfam1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            str1 = "Delete from tblfam1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select name,relationship,bdate1 from tblfam1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' bdate1 goes through Convert.ToDateTime. A NULL in that column throws
                ' InvalidCastException here and stops both this copy and the chain.
                insertvalues("insert into tblfam1 (name,relationship,bdate1) values(@p0,@p1,@p2)", dr1.GetValue(0).ToString, dr1.GetValue(1).ToString, Convert.ToDateTime(dr1.GetValue(2)))
            End While
            dr1.Close()
            con.Close()
        End Using
        loadassets1()
    End Sub
    ''' <summary>
    ''' Runs a raw SQL statement against con12, the Test11 database, with no parameters. It is used
    ''' for follow-up updates after a copy.
    ''' </summary>
    Public Sub insertdata(ByVal str1 As String)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con12
        cmd1.CommandText = str1
        ' Any exception is caught and discarded, so a statement that fails leaves no trace and the
        ' caller carries on.
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub insertvalues(ByVal str1 As String, ByVal ParamArray values() As Object)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con12
        cmd1.CommandText = str1
        For i As Integer = 0 To values.Length - 1
            ' A Nothing argument is sent as DBNull.Value, so a missing value is stored as SQL NULL
            ' instead of failing to bind.
            cmd1.Parameters.AddWithValue("@p" & i.ToString, If(values(i), DBNull.Value))
        Next
        ' Errors are swallowed, so a row rejected by the target, for example on a constraint or a
        ' column mismatch, is skipped silently while the caller's loop goes on to the next row.
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads the profile's assets through the shared con121 and copies them into tblassets1, then
    ''' continues the chain with asset transactions. This requires the constructor's connections to
    ''' be open and closecon1 not yet called.
    ''' </summary>
    Sub loadassets1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from tblassets1"
            cmd1 = New SqlCeCommand
            ' From here down the chain, reads run on con121, which stays open after each method
            ' closes its reader. That lets each method run right after the previous one.
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE tblassets1 SET description = '' WHERE (budget Is NULL)"
            cmd1.CommandText = "select name1,description,type1 from tblassets1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tblassets1 (name1,description,type1) values(@p0,@p1,@p2)", dr1.GetValue(0).ToString, dr1.GetValue(1).ToString, dr1.GetValue(2).ToString)
            End While
            dr1.Close()
        End Using
        ' Each link in the chain calls the next one only after its own copy has finished without
        ' throwing.
        loadassetstr1()
    End Sub
    ''' <summary>
    ''' Copies the profile's asset transactions, scaling amount and credit1 by cconv1, and then
    ''' passes on to the one-off bills.
    ''' </summary>
    Sub loadassetstr1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from tblassetstr1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE tblassets1 SET description = '' WHERE (budget Is NULL)"
            cmd1.CommandText = "select assetname1,payee,date,amount,credit1 from tblassetstr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tblassetstr1 (assetname1,payee,date,amount,credit1) values(@p0,@p1,@p2,@p3,@p4)", dr1.GetValue(0).ToString, dr1.GetValue(1).ToString, Convert.ToDateTime(dr1.GetValue(2)), Convert.ToDouble(dr1.GetValue(3)) * cconv1, Convert.ToDouble(dr1.GetValue(4)) * cconv1)
            End While
            dr1.Close()
        End Using
        loadbillso1()
    End Sub
    ''' <summary>
    ''' Closes both shared connections. Any con121-based load or any insertvalues or insertdata call
    ''' made after this fails.
    ''' </summary>
    Sub closecon1()
        con12.Close()
        con121.Close()
    End Sub
    ''' <summary>
    ''' Reads the profile's payee, date and amount rows and writes them with amount scaled by
    ''' cconv1, then moves on to the recurring bills.
    ''' </summary>
    Sub loadbillso1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from billesotf1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,blldate,amount from billsotf1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into billesotf1 (payee, billdate,amount) values(@p0,@p1,@p2)", dr1.GetString(0), Convert.ToDateTime(dr1.GetValue(1)), Convert.ToDouble(dr1.GetValue(2)) * cconv1)
            End While
            dr1.Close()
        End Using
        loadbillsr1()
    End Sub
    ''' <summary>
    ''' Copies the profile's recurring bills, each a payee with a day number, and then moves on to
    ''' the payee rename rules.
    ''' </summary>
    Sub loadbillsr1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from billsr1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,day from billsr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' The day value is converted with Convert.ToInt32, so a stored value of 15 is
                ' written as the integer 15. A NULL here throws.
                insertvalues("insert into billsr1 (payee, day) values(@p0,@p1)", dr1.GetString(0), Convert.ToInt32(dr1.GetValue(1)))
            End While
            dr1.Close()
        End Using
        loadprules1()
    End Sub
    ''' <summary>
    ''' Copies the profile's payee rename rules, matching on profile1, and then runs the friends
    ''' load followed by the securities load.
    ''' </summary>
    Sub loadprules1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from tblprules1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,renameto from tblprules1 where profile1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("insert into tblprules1 (payee, renameto) values(@p0,@p1)", dr1.GetString(0), dr1.GetString(1))
            End While
            dr1.Close()
        End Using
        ' The friends chain, friends followed by friend transactions, finishes completely before
        ' securities are loaded.
        loadfriends1()
        loadsh1()
    End Sub
    ''' <summary>
    ''' Copies the profile's securities, scaling the four price and commission columns by cconv1. It
    ''' then turns zeros and empty dates in the target back into NULL.
    ''' </summary>
    Sub loadsh1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from securities1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            ' NULL prices and commissions become 0 and NULL comments and dates become '' in the
            ' source, so the row loop can convert them. Like the other fills, these updates touch
            ' every row in securities1.
            cmd1.CommandText = "UPDATE securities1 SET comments = '' WHERE (comments Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET buy1 = 0 WHERE (buy1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET bcom1 = 0 WHERE (bcom1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET sale1 = 0 WHERE (sale1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET scom1 = 0 WHERE (scom1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET buydate1 = '' WHERE (buydate1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE securities1 SET saledate1 = '' WHERE (saledate1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links,accounts1,date1,fitid from tr1"
            cmd1.CommandText = ""
            ' id is selected but not copied, because the insert starts from column 1. sec1 at
            ' index 1 becomes @p0 and qty at index 9 becomes @p8.
            cmd1.CommandText = "Select id,sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty from securities1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                insertvalues("Insert into securities1(sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)", dr1.GetValue(1).ToString, Convert.ToDouble(dr1.GetValue(2)) * cconv1, Convert.ToDouble(dr1.GetValue(3)) * cconv1, Convert.ToDouble(dr1.GetValue(4)) * cconv1, Convert.ToDouble(dr1.GetValue(5)) * cconv1, Convert.ToDateTime(dr1.GetValue(6)), Convert.ToDateTime(dr1.GetValue(7)), dr1.GetValue(8).ToString, Convert.ToInt32(dr1.GetValue(9)))
            End While
            dr1.Close()
            ' These run on con12 against the target copy, undoing the source-side filling. Any
            ' value that was 0 or '', whether it was filled in or stored that way in the source,
            ' ends up NULL in the target.
            str1 = "UPDATE securities1 SET buy1 = NULL WHERE (buy1=0)"
            insertdata(str1)
            str1 = "UPDATE securities1 SET sale1 = NULL WHERE (sale1=0)"
            insertdata(str1)
            str1 = "UPDATE securities1 SET bcom1 = NULL WHERE (bcom1=0)"
            insertdata(str1)
            str1 = "UPDATE securities1 SET scom1 = NULL WHERE (scom1=0)"
            insertdata(str1)
            str1 = "UPDATE securities1 SET buydate1 = NULL WHERE (buydate1='')"
            insertdata(str1)
            str1 = "UPDATE securities1 SET saledate1 = NULL WHERE (saledate1='')"
            insertdata(str1)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the profile's friends, names and emails, and then their transactions.
    ''' </summary>
    Sub loadfriends1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from friendsall1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE friendsall1 SET name = '' WHERE (name Is NULL)"
            cmd1.CommandText = "UPDATE friendsall1 SET email = '' WHERE (email Is NULL)"
            cmd1.CommandText = "select name,email from friendsall1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' Convert.ToString and ToString both turn a DBNull into an empty string, so NULL
                ' names or emails copy as ''.
                insertvalues("insert into friendsall1 (name,email) values(@p0,@p1)", Convert.ToString(dr1.GetValue(0)), dr1.GetValue(1).ToString)
            End While
            dr1.Close()
        End Using
        loadfriendstr1()
    End Sub
    ''' <summary>
    ''' Copies the profile's friend transactions, scaling amount and credit1 by cconv1. It is the
    ''' last link in the friends chain.
    ''' </summary>
    Sub loadfriendstr1()
        Using con As New SqlCeConnection
            Dim cmd1 As SqlCeCommand
            Dim str1 As String
            str1 = "Delete from friendstr1"
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE friendstr1 SET payee = '' WHERE (payee Is NULL)"
            cmd1.CommandText = "UPDATE friendstr1 SET amount = 0 WHERE (amount Is NULL)"
            cmd1.CommandText = "UPDATE friendstr1 SET credit1 = 0 WHERE (credit1 Is NULL)"
            cmd1.CommandText = "select payee,date,amount,credit1 from friendstr1"
            cmd1.CommandText = "select payee,date,amount,credit1,description from friendstr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", If(My.Settings.profile, ""))
            Dim dr1 As SqlCeDataReader
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' GetString(0) requires a non-NULL payee, and the amount conversions reject NULL.
                ' A row with any of these missing throws and ends this copy.
                insertvalues("Insert into friendstr1(payee,date,amount,credit1,description) values(@p0,@p1,@p2,@p3,@p4)", dr1.GetString(0), Convert.ToDateTime(dr1.GetValue(1)), Convert.ToDouble(dr1.GetValue(2)) * cconv1, Convert.ToDouble(dr1.GetValue(3)) * cconv1, dr1.GetValue(4).ToString)
            End While
            dr1.Close()
        End Using
    End Sub
End Class
