Imports System.Data.SqlServerCe
''' <summary>
''' Saves the working data (Test11) into the profile store (Test12) under My.Settings.profile. It is
''' the reverse of profilesall11: the same method names and chains, each table copied with the
''' column names both loaders use, after that profile's previous rows are deleted.
''' </summary>
Public Class savep1

    ''' <summary>
    ''' con12 reads the working database (Test11) and con121 writes the profile store (Test12); both
    ''' are opened in New and stay open until closecon1.
    ''' </summary>
    Public con12 As New SqlCeConnection
    Public con121 As New SqlCeConnection
    Public Sub New()
        Me.con12.ConnectionString = My.Settings.Test11ConnectionString
        Me.con12.Open()
        Me.con121.ConnectionString = My.Settings.Test12ConnectionString
        Me.con121.Open()
    End Sub

    ''' <summary>
    ''' Every save takes the profile name from My.Settings.profile inside savetable; the profile
    ''' column name passed here must match the profile store's own table.
    ''' </summary>
    Public Sub loadtr1(ByVal login1 As String)
        savetable("tr1", "payee,date,description,category,amount,credit1,essentials1,links,accounts1,date1,fitid", "tr1", "payee,date,description,category,amount,credit1,essentials1,links,accounts1,date1,fitid", "profile")
    End Sub
    Public Sub loadtr11(ByVal login1 As String)
        ' The working table calls the column link, the profile store calls it links.
        savetable("tr11", "payee,date,description,category,amount,credit1,essentials1,link", "tr11", "payee,date,description,category,amount,credit1,essentials1,links", "profiles1")
    End Sub
    Public Sub loadcategory1(ByVal login1 As String)
        savetable("category1", "category,budget", "category1", "category,budget", "profile")
    End Sub
    ''' <summary>
    ''' Saves rules1, then essentials1, tblprules1 and both bill tables through the chained calls,
    ''' so this one call writes five tables.
    ''' </summary>
    Public Sub loadrules1(ByVal login1 As String)
        savetable("rules1", "payee,category", "rules1", "payee,category", "profile")
        Me.loadessentials1()
        Me.loadprules1()
        Me.loadbillso1()
        Me.loadbillsr1()
    End Sub
    Public Sub loadessentials1()
        savetable("essentials1", "payee,category", "essentials1", "payee,category", "profile")
    End Sub
    Public Sub loadprules1()
        savetable("tblprules1", "payee,renameto", "tblprules1", "payee,renameto", "profile1")
    End Sub
    Public Sub loadbillso1()
        ' Columns are paired by position, not by name, so the working and profile names may differ
        ' as they do here.
        savetable("billesotf1", "payee,billdate,amount", "billsotf1", "payee,blldate,amount", "profiles1")
    End Sub
    Public Sub loadbillsr1()
        savetable("billsr1", "payee,day", "billsr1", "payee,day", "profiles1")
    End Sub
    Public Sub loadtax1(ByVal login1 As String)
        savetable("tax", "taxp1,short1", "tax", "taxp1,short1", "profile")
    End Sub
    ''' <summary>
    ''' Also saves the accounts, which no caller asks for by name.
    ''' </summary>
    Public Sub loadtaxr1(ByVal login1 As String)
        ' The chain writes ten tables in order: tax1, then tblfam1 and what loadfam1 chains
        ' (securities1, friendsall1, friendstr1, tblassets1, tblassetstr1, tbletr1, tblexrep1),
        ' then tbalances1.
        savetable("tax1", "payee,tax", "tax1", "payee,tax", "profile")
        Me.loadfam1()
        Me.loadbalances1()
    End Sub
    Public Sub loadbalances1()
        savetable("tbalances1", "acctid,balance,date1,type1,name1,userid,password,bank1,state1,supported1", "tbalances1", "acctid,balance,date1,type1,name1,userid,password,bank1,state1,supported1", "profile")
    End Sub
    Public Sub loadfam1()
        savetable("tblfam1", "name,relationship,bdate1", "tblfam1", "name,relationship,bdate1", "profiles1")
        Me.loadsh1()
        Me.loadfriends1()
        Me.loadfriendstr1()
    End Sub
    Public Sub loadsh1()
        savetable("securities1", "sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty", "securities1", "sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,comments,qty", "profile")
    End Sub
    Public Sub loadfriends1()
        savetable("friendsall1", "name,email", "friendsall1", "name,email", "profiles1")
    End Sub
    Public Sub loadfriendstr1()
        savetable("friendstr1", "payee,date,amount,credit1,description", "friendstr1", "payee,date,amount,credit1,description", "profiles1")
        Me.loadassets1()
    End Sub
    Public Sub loadassets1()
        savetable("tblassets1", "name1,description,type1", "tblassets1", "name1,description,type1", "profiles1")
        Me.loadassetstr1()
        Me.loadetr1()
    End Sub
    Public Sub loadassetstr1()
        savetable("tblassetstr1", "assetname1,payee,date,amount,credit1", "tblassetstr1", "assetname1,payee,date,amount,credit1", "profiles1")
    End Sub
    Public Sub loadetr1()
        savetable("tbletr1", "name1,description,date,date1", "tbletr1", "name1,description,date,date1", "profiles1")
        Me.loadexrep1()
    End Sub
    Public Sub loadexrep1()
        savetable("tblexrep1", "etr1,trid1", "tblexrep1", "etr1,trid1", "profiles1")
    End Sub

    ''' <summary>
    ''' Deletes the profile's rows from table12, then copies every row of table11 there, tagged with
    ''' the profile in column profilecol. Values go across as read, NULLs included.
    ''' </summary>
    Private Sub savetable(ByVal table11 As String, ByVal cols11 As String, ByVal table12 As String, ByVal cols12 As String, ByVal profilecol As String)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con121
        ' Only this profile's rows are deleted first, so saving twice replaces rather than
        ' duplicates them; this is not in a transaction, so a failed insert later leaves the
        ' profile partly saved.
        cmd1.CommandText = "delete from " & table12 & " where " & profilecol & "=@profile"
        cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
        cmd1.ExecuteNonQuery()
        ' n comes from cols12, and reader column i feeds @pi, so cols11 must list the same number
        ' of columns in matching order; "payee,category" gives n = 2 and "insert into rules1
        ' (payee,category,profile) values(@p0,@p1,@profile)".
        Dim n As Integer = cols12.Split(","c).Length
        Dim values1 As String = ""
        For i As Integer = 0 To n - 1
            values1 = values1 & "@p" & i.ToString & ","
        Next
        cmd1.CommandText = "insert into " & table12 & " (" & cols12 & "," & profilecol & ") values(" & values1 & "@profile)"
        Dim cmd2 As New SqlCeCommand
        ' The select runs on the other connection, so the reader stays open on Test11 while each
        ' insert runs on Test12.
        cmd2.Connection = con12
        cmd2.CommandText = "select " & cols11 & " from " & table11
        Dim reader1 As SqlCeDataReader = cmd2.ExecuteReader
        While reader1.Read
            ' Clearing removes @profile too, so it is added again after the row's values for each
            ' insert.
            cmd1.Parameters.Clear()
            For i As Integer = 0 To n - 1
                cmd1.Parameters.AddWithValue("@p" & i.ToString, reader1.GetValue(i))
            Next
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            cmd1.ExecuteNonQuery()
        End While
        reader1.Close()
    End Sub

    ''' <summary>
    ''' Must be called after the save calls, because New opens both connections and nothing else
    ''' closes them.
    ''' </summary>
    Public Sub closecon1()
        Me.con12.Close()
        Me.con121.Close()
    End Sub
End Class
