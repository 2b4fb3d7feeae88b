Imports System.Data.SqlServerCe
''' <summary>
''' Copies one profile's rows from the database behind Test12ConnectionString into tables of the
''' same name in the database behind Test11ConnectionString. It also keeps the Test12 login table of
''' salted password hashes.
''' </summary>
Public Class profilesall11

    ''' <summary>
    ''' The constructor opens this on Test11ConnectionString and it stays open until closecon1.
    ''' Every Delete, UPDATE and insert sent through insertdata or insertvalues runs on it, so this
    ''' is the database the load methods fill.
    ''' </summary>
    Public con12 As New SqlCeConnection
    ''' <summary>
    ''' The constructor opens this on Test12ConnectionString. The load methods run their
    ''' NULL-filling UPDATEs and their profile selects on it, so this is the database they read
    ''' from.
    ''' </summary>
    Public con121 As New SqlCeConnection
    ''' <summary>
    ''' Both connections are opened here, so creating the object throws the open's exception if
    ''' either database cannot be reached.
    ''' </summary>
    Public Sub New()
        Me.con12.ConnectionString = My.Settings.Test11ConnectionString
        Me.con12.Open()
        Me.con121.ConnectionString = My.Settings.Test12ConnectionString
        Me.con121.Open()


    End Sub
    ''' <summary>
    ''' Returns True when some row of tblprofilesall1 with this login holds a stored password that
    ''' hashpassword1 reproduces from password1. With no such row, or no match, it returns False.
    ''' </summary>
    Public Function checkprofile(ByVal login1 As String, ByVal password1 As String) As Boolean
        Dim valid1 As Boolean = False
        Dim checkcon11 As New SqlCeConnection
        Dim checkcmd11 As SqlCeCommand
        Dim checkreader11 As SqlCeDataReader
        Try
            ' Uses its own connection on the Test12 database instead of con121, so it does not
            ' depend on the shared connections being open.
            checkcon11.ConnectionString = My.Settings.Test12ConnectionString
            checkcon11.Open()
            checkcmd11 = New SqlCeCommand
            checkcmd11.Connection = checkcon11
            checkcmd11.CommandText = "select profiles1, password from tblprofilesall1 where profiles1=@login"
            ' The login is bound as a parameter instead of being joined into the SQL text.
            checkcmd11.Parameters.AddWithValue("@login", login1)
            checkreader11 = checkcmd11.ExecuteReader()
            ' Every row returned is tested, so valid1 becomes True if any one of them matches.
            While checkreader11.Read
                ' The stored value is passed in so hashpassword1 reuses its salt. For example, a
                ' 69-character "salt:hash" is recomputed from password1 and is equal only if the
                ' derived 32 bytes agree. A stored value with no ":" comes back as password1
                ' itself, so that row is compared as plain text.
                If hashpassword1(password1, Convert.ToString(checkreader11.GetValue(1))) = Convert.ToString(checkreader11.GetValue(1)) Then
                    valid1 = True
                End If
            End While
            checkreader11.Close()
            checkcon11.Close()
            ' Runs after the read whatever valid1 holds, whenever no exception occurred. Every
            ' load method selects by My.Settings.profile, so this value decides whose rows they
            ' copy.
            My.Settings.profile = login1
        Finally
            ' Dispose also runs when an exception skipped the Close calls above; that exception
            ' still reaches the caller.
            If Not (checkcon11 Is Nothing) Then
                CType(checkcon11, IDisposable).Dispose()
            End If
        End Try
        Return valid1
    End Function
    ''' <summary>
    ''' Returns True and adds the login with a salted hash when no row has that login yet. Returns
    ''' False and writes nothing when one already exists.
    ''' </summary>
    Public Function insertdata1(ByVal login1 As String, ByVal password1 As String) As Boolean
        Dim free1 As Boolean = True
        Dim con1 As New SqlCeConnection
        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            con1.ConnectionString = My.Settings.Test12ConnectionString
            con1.Open()
            cmd1 = New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "select profiles1, password from tblprofilesall1 where profiles1=@login"
            cmd1.Parameters.AddWithValue("@login", login1)
            reader1 = cmd1.ExecuteReader()
            While reader1.Read
                ' A row marks the login as taken only if its first column equals login1 under VB
                ' string comparison; the WHERE clause has already limited rows to that login.
                If reader1.GetString(0) = login1 Then
                    free1 = False
                End If
            End While
            reader1.Close()
            If free1 = True Then
                ' The same command object is reused, so @login, added for the select, is still
                ' bound and only @password is new.
                cmd1.CommandText = "insert into tblprofilesall1 (profiles1,password) values(@login,@password)"
                ' Called without a stored value, hashpassword1 draws a fresh salt, so two profiles
                ' with the same password get different stored strings.
                cmd1.Parameters.AddWithValue("@password", hashpassword1(password1))
                cmd1.ExecuteNonQuery()
            End If
            con1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Return free1
    End Function

    ''' <summary>
    ''' The form in which tblprofilesall1 keeps a password: a random salt and the PBKDF2 hash of the
    ''' password with it, both in base64, joined by ":". Given the stored value, the salt is taken from
    ''' it, so the result equals the stored value only for the right password. A stored value without
    ''' ":" was saved before passwords were hashed and is compared as it is.
    ''' </summary>
    Public Shared Function hashpassword1(ByVal password1 As String, Optional ByVal stored1 As String = Nothing) As String
        ' Returning the plain password lets checkprofile's equality test compare it directly with
        ' an unhashed stored value.
        If stored1 IsNot Nothing AndAlso Not stored1.Contains(":") Then
            Return password1
        End If
        ' Bounds 0 to 15 give a 16-byte salt, which base64 turns into 24 characters.
        Dim salt1(15) As Byte
        If stored1 Is Nothing Then
            ' No stored value means a new password, so the salt is random.
            System.Security.Cryptography.RandomNumberGenerator.Create().GetBytes(salt1)
        Else
            ' The text before the first ":" is the base64 salt written by an earlier call.
            ' Decoding it makes the derived hash repeat for the same password.
            salt1 = Convert.FromBase64String(stored1.Split(":"c)(0))
        End If
        ' PBKDF2 over the salt with 10000 iterations; a Nothing password is treated as empty text.
        ' This constructor uses HMAC-SHA1, so changing the iteration count or the hash algorithm
        ' makes every stored hash stop matching.
        Using kdf1 As New System.Security.Cryptography.Rfc2898DeriveBytes(If(password1, ""), salt1, 10000)
            ' 32 derived bytes become 44 base64 characters, so the result is 24 + 1 + 44 = 69
            ' characters. The salt is always re-encoded, which keeps the output in the same form
            ' as the stored value.
            Return Convert.ToBase64String(salt1) & ":" & Convert.ToBase64String(kdf1.GetBytes(32))
        End Using
    End Function


    ''' <summary>
    ''' Replaces the working tr1 table with the current profile's tr1 rows from the Test12 database.
    ''' Rows are chosen by My.Settings.profile, so checkprofile must have set it first.
    ''' </summary>
    Public Sub loadtr1(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            ' The Delete goes through insertdata on con12, so it empties the target table, and any
            ' error it raises is discarded before the copy begins.
            Me.insertdata("Delete from tr1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            ' These UPDATEs run on con121 and so change the source rows themselves, turning NULLs
            ' into '' or 0 before the select reads them.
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
            ' amount and credit1 must be non-NULL because the loop converts them to Decimal. That
            ' conversion throws on DBNull, and also on the empty text DBNull gives from ToString.
            cmd1.CommandText = "UPDATE tr1 SET amount = 0 WHERE (amount Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "UPDATE tr1 SET credit1 = 0 WHERE (credit1 Is NULL)"
            cmd1.ExecuteNonQuery()
            ' The eleven selected columns are passed to insertvalues in the same order, so @p0 is
            ' payee and @p10 is fitid. The profile column itself is not copied.
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links,accounts1,date1,fitid from tr1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                ' amount is turned into text and then parsed by Convert.ToDecimal using the
                ' current culture. date1 is read with GetDateTime, so a NULL there stops the load
                ' with an exception, as does any failed insert rethrown by insertvalues.
                Me.insertvalues("insert into tr1(payee,date,description,category,amount,credit1,essentials1,links,accounts1,date1,fitid) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)", reader1.GetValue(0).ToString, Convert.ToDateTime(reader1.GetValue(1)), reader1.GetValue(2).ToString, reader1.GetValue(3).ToString, Convert.ToDecimal(reader1.GetValue(4).ToString), Convert.ToDecimal(reader1.GetValue(5)), reader1.GetValue(6).ToString, reader1.GetValue(7).ToString, reader1.GetValue(8).ToString, reader1.GetDateTime(9), reader1.GetValue(10).ToString)
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same copy as loadtr1, but for tr11. Source rows are chosen by the profiles1 column and only
    ''' eight columns are carried.
    ''' </summary>
    Public Sub loadtr11(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tr11")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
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
            cmd1.CommandText = "select payee, date, description,category,amount,credit1,essentials1,links from tr11 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                ' Source column links is written to target column link as @p7; the eight values
                ' follow the select's order.
                Me.insertvalues("insert into tr11(payee,date,description,category,amount,credit1,essentials1,link) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)", reader1.GetValue(0).ToString, Convert.ToDateTime(reader1.GetValue(1)), reader1.GetValue(2).ToString, reader1.GetValue(3).ToString, Convert.ToDecimal(reader1.GetValue(4).ToString), Convert.ToDecimal(reader1.GetValue(5)), reader1.GetValue(6).ToString, reader1.GetValue(7).ToString)
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the profile's categories. NULL budgets in the source become 0 first so that the
    ''' decimal conversion in the loop succeeds.
    ''' </summary>
    Public Sub loadcategory1(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from category1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE category1 SET budget = 0 WHERE (budget Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select category,budget from category1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                ' budget passes through ToString before Convert.ToDecimal, so it is parsed as text
                ' in the current culture.
                Me.insertvalues("insert into category1 (category,budget) values(@p0,@p1)", reader1.GetValue(0).ToString, Convert.ToDecimal(reader1.GetValue(1).ToString))
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the profile's rules1 rows, then loads essentials1, tblprules1 and both bill tables in
    ''' that order. Those four calls sit after the Try block, so they run only if this copy finished
    ''' without an exception.
    ''' </summary>
    Public Sub loadrules1(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from rules1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,category from rules1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                ' GetString throws on NULL, so every payee and category in the source must be
                ' non-NULL for the loop to finish.
                Me.insertvalues("insert into rules1 (payee, category) values(@p0,@p1)", reader1.GetString(0), reader1.GetString(1))
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadessentials1()
        Me.loadprules1()
        Me.loadbillso1()
        Me.loadbillsr1()
    End Sub
    ''' <summary>
    ''' Reads billsotf1 in the source and writes into billesotf1 in the target, mapping blldate to
    ''' billdate and converting amount to Double.
    ''' </summary>
    Public Sub loadbillso1()


        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from billesotf1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,blldate,amount from billsotf1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                Me.insertvalues("insert into billesotf1 (payee, billdate,amount) values(@p0,@p1,@p2)", reader1.GetString(0), Convert.ToDateTime(reader1.GetValue(1)), Convert.ToDouble(reader1.GetValue(2)))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies payee and day pairs. day goes through Convert.ToInt32, so a NULL day stops the copy.
    ''' </summary>
    Public Sub loadbillsr1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from billsr1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,day from billsr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                Me.insertvalues("insert into billsr1 (payee, day) values(@p0,@p1)", reader1.GetString(0), Convert.ToInt32(reader1.GetValue(1)))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies payee rename pairs, selected by the profile1 column.
    ''' </summary>
    Public Sub loadprules1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tblprules1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,renameto from tblprules1 where profile1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("insert into tblprules1 (payee, renameto) values(@p0,@p1)", reader1.GetString(0), reader1.GetString(1))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Copies the profile's essentials1 payee-to-category pairs.
    ''' </summary>
    Public Sub loadessentials1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from essentials1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,category from essentials1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("insert into essentials1 (payee, category) values(@p0,@p1)", reader1.GetString(0), reader1.GetString(1))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Copies tax rows. NULL short1 values in the source are set to '' first because GetString
    ''' cannot read NULL.
    ''' </summary>
    Public Sub loadtax1(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tax")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "UPDATE tax SET short1 = '' WHERE (short1 Is NULL)"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "select taxp1,short1 from tax where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("insert into tax (taxp1,short1) values(@p0,@p1)", reader1.GetString(0), reader1.GetString(1))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Copies tax1 rows, then starts a chain of loads. The chain runs loadfam1, loadsh1,
    ''' loadfriends1, loadfriendstr1, loadassets1, loadassetstr1, loadetr1 and loadexrep1, so one
    ''' call refreshes all those tables.
    ''' </summary>
    Public Sub loadtaxr1(ByVal login1 As String)
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tax1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,tax from tax1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("insert into tax1 (payee,tax) values(@p0,@p1)", reader1.GetString(0), reader1.GetString(1))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadfam1()

    End Sub
    ''' <summary>
    ''' Copies account balances. No other method in this class calls it, so it must be invoked on
    ''' its own.
    ''' </summary>
    Public Sub loadbalances1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tbalances1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select acctid,balance,date1,type1,name1,userid,password,bank1,state1,supported1 from tbalances1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                ' The select reads type1 at index 3 and name1 at index 4, while the insert lists
                ' name1 before type1. Passing GetValue(4) and then GetValue(3) lines each value up
                ' with its column.
                Me.insertvalues("insert into tbalances1 (acctid,balance,date1,name1,type1,userid,password,bank1,state1,supported1) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)", reader1.GetValue(0).ToString, Convert.ToDecimal(reader1.GetValue(1).ToString), Convert.ToDateTime(reader1.GetValue(2)), reader1.GetValue(4).ToString, reader1.GetValue(3).ToString, reader1.GetValue(5).ToString, reader1.GetValue(6).ToString, reader1.GetValue(7).ToString, reader1.GetValue(8).ToString, reader1.GetValue(9).ToString)
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies family rows and, only if that succeeds, goes on to securities, friends and friend
    ''' transactions.
    ''' </summary>
    Public Sub loadfam1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tblfam1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select name,relationship,bdate1 from tblfam1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                Me.insertvalues("insert into tblfam1 (name,relationship,bdate1) values(@p0,@p1,@p2)", reader1.GetValue(0).ToString, reader1.GetValue(1).ToString, Convert.ToDateTime(reader1.GetValue(2)))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadsh1()
        Me.loadfriends1()
        Me.loadfriendstr1()
    End Sub
    ''' <summary>
    ''' Copies securities in three steps. First it fills NULLs in the source with 0 or '', then
    ''' copies with conversions that need non-null values, then turns those filler values back into
    ''' NULL in the target.
    ''' </summary>
    Public Sub loadsh1()

        Dim con1 As New SqlCeConnection
        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from securities1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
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
            ' id is selected but not inserted, so the values passed start at index 1.
            cmd1.CommandText = "Select id,sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty from securities1 where profile=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("Insert into securities1(sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)", reader1.GetValue(1).ToString, Convert.ToDouble(reader1.GetValue(2)), Convert.ToDouble(reader1.GetValue(3)), Convert.ToDouble(reader1.GetValue(4)), Convert.ToDouble(reader1.GetValue(5)), Convert.ToDateTime(reader1.GetValue(6)), Convert.ToDateTime(reader1.GetValue(7)), reader1.GetValue(8).ToString, Convert.ToInt32(reader1.GetValue(9)))
            End While
            reader1.Close()
            ' Runs on the target after the reader closes. A buy1 that was really 0 in the source
            ' is set to NULL here as well, since it cannot be told apart from a filled one.
            Me.insertdata("UPDATE securities1 SET buy1 = NULL WHERE (buy1=0)")
            Me.insertdata("UPDATE securities1 SET sale1 = NULL WHERE (sale1=0)")
            Me.insertdata("UPDATE securities1 SET bcom1 = NULL WHERE (bcom1=0)")
            Me.insertdata("UPDATE securities1 SET scom1 = NULL WHERE (scom1=0)")
            Me.insertdata("UPDATE securities1 SET buydate1 = NULL WHERE (buydate1='')")
            Me.insertdata("UPDATE securities1 SET saledate1 = NULL WHERE (saledate1='')")
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Copies friend names and e-mail addresses. ToString turns NULLs into empty text instead of
    ''' failing.
    ''' </summary>
    Public Sub loadfriends1()


        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from friendsall1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select name,email from friendsall1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                Me.insertvalues("insert into friendsall1 (name,email) values(@p0,@p1)", Convert.ToString(reader1.GetValue(0)), reader1.GetValue(1).ToString)
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies friend transactions, then continues with loadassets1 when the copy succeeds.
    ''' </summary>
    Public Sub loadfriendstr1()
        Dim con1 As New SqlCeConnection
        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from friendstr1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select payee,date,amount,credit1,description from friendstr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader

            While reader1.Read

                Me.insertvalues("Insert into friendstr1(payee,date,amount,credit1,description) values(@p0,@p1,@p2,@p3,@p4)", reader1.GetString(0), Convert.ToDateTime(reader1.GetValue(1)), Convert.ToDouble(reader1.GetValue(2)), Convert.ToDouble(reader1.GetValue(3)), reader1.GetValue(4).ToString)
            End While
            reader1.Close()
        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadassets1()
    End Sub
    ''' <summary>
    ''' Copies asset rows, then asset transactions and the tables reached through loadetr1.
    ''' </summary>
    Public Sub loadassets1()

        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tblassets1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select name1,description,type1 from tblassets1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader


            While reader1.Read

                Me.insertvalues("insert into tblassets1 (name1,description,type1) values(@p0,@p1,@p2)", reader1.GetValue(0).ToString, reader1.GetValue(1).ToString, reader1.GetValue(2).ToString)
            End While
            reader1.Close()


        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadassetstr1()
        Me.loadetr1()

    End Sub
    ''' <summary>
    ''' Copies asset transactions, with amount and credit1 converted to Double.
    ''' </summary>
    Public Sub loadassetstr1()
        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tblassetstr1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select assetname1,payee,date,amount,credit1 from tblassetstr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader
            While reader1.Read
                Me.insertvalues("insert into tblassetstr1 (assetname1,payee,date,amount,credit1) values(@p0,@p1,@p2,@p3,@p4)", reader1.GetValue(0).ToString, reader1.GetValue(1).ToString, Convert.ToDateTime(reader1.GetValue(2)), Convert.ToDouble(reader1.GetValue(3)), Convert.ToDouble(reader1.GetValue(4)))
            End While
            reader1.Close()

        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Runs a statement without parameters on con12 and discards any exception, so callers cannot
    ''' learn whether a Delete or UPDATE took effect.
    ''' </summary>
    Public Sub insertdata(ByVal str1 As String)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = Me.con12
        cmd1.CommandText = str1
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub insertvalues(ByVal str1 As String, ByVal ParamArray values() As Object)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = Me.con12
        cmd1.CommandText = str1
        For i As Integer = 0 To values.Length - 1
            ' AddWithValue takes the SQL type from each value's .NET type, which is why callers
            ' convert to Decimal, Double, Int32 or DateTime before passing.
            cmd1.Parameters.AddWithValue("@p" & i.ToString(), values(i))
        Next
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Closes both shared connections, which every load, insertdata and insertvalues call needs
    ''' open, so this belongs after the last load.
    ''' </summary>
    Public Sub closecon1()
        Me.con12.Close()
        Me.con121.Close()
    End Sub

    ''' <summary>
    ''' Copies name1, description and date; date1 is selected but not inserted. Continues with
    ''' loadexrep1 when the copy succeeds.
    ''' </summary>
    Public Sub loadetr1()

        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tbletr1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select name1,description,date,date1 from tbletr1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader


            While reader1.Read

                Me.insertvalues("insert into tbletr1(name1,description,date) values(@p0,@p1,@p2)", reader1.GetValue(0).ToString, reader1.GetValue(1).ToString, Convert.ToDateTime(reader1.GetValue(2)))
            End While
            reader1.Close()


        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try
        Me.loadexrep1()
    End Sub
    ''' <summary>
    ''' Copies etr1 and trid1 pairs, with trid1 as Int32, and ends the chain started by loadtaxr1.
    ''' </summary>
    Public Sub loadexrep1()


        Dim con1 As New SqlCeConnection

        Dim cmd1 As SqlCeCommand
        Dim reader1 As SqlCeDataReader
        Try
            Me.insertdata("Delete from tblexrep1")
            cmd1 = New SqlCeCommand
            cmd1.Connection = con121
            cmd1.CommandText = "select etr1,trid1 from tblexrep1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            reader1 = cmd1.ExecuteReader


            While reader1.Read

                Me.insertvalues("insert into tblexrep1(etr1,trid1) values(@p0,@p1)", reader1.GetValue(0).ToString, Convert.ToInt32(reader1.GetValue(1)))
            End While
            reader1.Close()


        Finally
            If Not (con1 Is Nothing) Then
                CType(con1, IDisposable).Dispose()
            End If
        End Try

    End Sub
End Class
