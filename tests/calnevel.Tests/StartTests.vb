Imports System.IO
Imports System.Reflection
Imports System.Data.SqlServerCe

''' <summary>
''' Start, profiles and leaving: licence, trial, backup, log in, save, log out, merge, delete, exit,
''' about, help and the search keywords.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Holds the program's user settings, shared by every test. The current profile name and the
    ''' exit flag are set and read through it.
    ''' </summary>
    Private ReadOnly S As calnevel.My.MySettings = calnevel.My.MySettingsProperty.Settings

    ' Answers the modal dialogs (MsgBox, ShowDialog) that open while the returned timer runs, one
    ' result each in turn, and notes their captions and texts.
    Private Class Answers
        ''' <summary>
        ''' Entries take the form "form type:caption:message", in the order the dialogs were
        ''' answered.
        ''' </summary>
        Public Seen As New List(Of String)
        Private ReadOnly t As New Timer With {.Interval = 50}
        ''' <summary>
        ''' The results are handed out one per modal form, in the order given. Once they run out, a
        ''' further modal form stays open and blocks the test.
        ''' </summary>
        Public Sub New(ParamArray results() As DialogResult)
            Dim q As New Queue(Of DialogResult)(results)
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Setting DialogResult on a modal form closes it and ends
                                       ' its ShowDialog with that result.
                                       If f.Modal AndAlso q.Count > 0 Then
                                           Seen.Add(f.GetType().Name & ":" & f.Text & ":" & textof(f))
                                           f.DialogResult = q.Dequeue()
                                       End If
                                   Next
                               End Sub
            t.Start()
        End Sub
        ''' <summary>
        ''' Takes the first private string field that contains a space as the message. A form
        ''' without such a field gives an empty string.
        ''' </summary>
        Private Shared Function textof(f As Form) As String
            ' The message of a MsgBox is a private field of the message box form.
            For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                If fi.FieldType Is GetType(String) Then
                    Dim v As String = fi.GetValue(f)
                    If v IsNot Nothing AndAlso v.Contains(" ") Then Return v
                End If
            Next
            Return ""
        End Function
        Public Sub [Stop]()
            t.Stop()
        End Sub
    End Class

    ''' <summary>
    ''' Returns the first column of the first row. The query must return a row, or GetValue throws.
    ''' </summary>
    Private Shared Function Scalar(constr As String, sql As String) As Object
        Using con As New SqlCeConnection
            con.ConnectionString = constr
            con.Open()
            Dim cmd As New SqlCeCommand With {.Connection = con, .CommandText = sql}
            Dim r As SqlCeDataReader = cmd.ExecuteReader()
            r.Read()
            Dim v As Object = r.GetValue(0)
            r.Close()
            Return v
        End Using
    End Function

    ''' <summary>
    ''' Test11 holds the working data of the logged-in profile.
    ''' </summary>
    Private Function T11(sql As String) As Object
        Return Scalar(S.Test11ConnectionString, sql)
    End Function

    ''' <summary>
    ''' Test12 holds the saved profiles, whose rows carry a profile column.
    ''' </summary>
    Private Function T12(sql As String) As Object
        Return Scalar(S.Test12ConnectionString, sql)
    End Function

    Private Sub Run12(sql As String)
        Using con As New SqlCeConnection With {.ConnectionString = S.Test12ConnectionString}
            con.Open()
            Dim cmd As New SqlCeCommand With {.Connection = con, .CommandText = sql}
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' An account and a transaction written the way the importers write them.
    Private Shared Sub AddAccountAndTransaction(account As String, payee As String)
        ' The fitid '1' and the Savings type follow the importers' rows. The 12.5 amount is
        ' checked after the round trips.
        Dim c As New calnevel.database1
        c.insertdata1("insert into tbalances1(name1,acctid,type1,balance,date1) values('" & account & "','1','Savings','100','1/1/2024')")
        c.insertdata1("insert into tr1(payee,date,amount,credit1,accounts1,fitid) values('" & payee & "','3/5/2024','12.5','0','" & account & "','1')")
    End Sub

    Private Function NewProfile(name As String) As calnevel.profilesform1
        ' addprofile1 returns an empty string on success, and the new profile becomes the current
        ' one.
        Dim f As New calnevel.profilesform1
        Assert.Equal("", f.addprofile1(name, "pw"))
        Return f
    End Function

    <Fact>
    Public Sub LicenceAgreeChangesTheFlagAndDeclineLeavesNo()
        S.license1 = "no"
        Dim f As New calnevel.license1
        f.Show()
        Assert.Contains("LICENSE", f.RichTextBox1.Text)
        ' Button2 declines and leaves the flag at "no". Button1 agrees, changes the flag and hides
        ' the form.
        f.Button2.PerformClick()
        Assert.Equal("no", S.license1)
        f = New calnevel.license1
        f.Show()
        f.Button1.PerformClick()
        Assert.NotEqual("no", S.license1)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub FirstStartIsATrialThatCountsDown()
        TestDb.Fresh()
        ' The use count is kept under the local machine SOFTWARE key. Its value is saved and
        ' deleted here to act as a first start, and it is put back in Finally.
        Dim sw As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim key As Microsoft.Win32.RegistryKey = sw.CreateSubKey("TORTERO")
        Dim saved As Object = key.GetValue("test1")
        Try
            key.DeleteValue("test1", False)
            ' Only two OK results are queued, so the eleven starts must show exactly two dialogs;
            ' a third would stay open.
            Dim a As New Answers(DialogResult.OK, DialogResult.OK)
            Dim c As New calnevel.check1
            For i As Integer = 1 To 11
                Assert.True(c.checkkey1())
            Next
            a.Stop()
            ' The first start says 60 uses are left; the count then goes down by one a start and is
            ' shown again once it is below 56.
            Assert.Equal(2, a.Seen.Count)
            Assert.Contains("You have 60 ", a.Seen(0))
            Assert.Contains("You have 55 ", a.Seen(1))
            ' The use count is also written to the working database.
            Assert.NotEqual("", T11("select nuse from tblv1"))
        Finally
            If saved Is Nothing Then key.DeleteValue("test1", False) Else key.SetValue("test1", saved)
        End Try
    End Sub

    <Fact>
    Public Sub BackupThenRestoreBringsTheDataBack()
        ' Fresh returns the folder that holds the test databases, and the zip is written there.
        Dim dir As String = TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim b As New calnevel.backupall1
        Dim zip As String = Path.Combine(dir, "backup.zip")
        b.backup1(zip)
        Dim c As New calnevel.database1
        c.insertdata1("delete from tr1")
        c.insertdata1("delete from tbalances1")
        ' The profile is still saved in test12. That file is then deleted, so restore1 has to
        ' bring both databases back.
        Assert.Equal(1L, T12("select count(*) from tblprofilesall1"))
        File.Delete(Path.Combine(dir, "test12.sdf"))
        Assert.Equal("", b.restore1(zip))
        Assert.Equal("Grocer", T11("select payee from tr1"))
        Assert.Equal("Cash", T11("select name1 from tbalances1"))
        Assert.Equal("anna", T12("select profiles1 from tblprofilesall1"))
        ' A zip without the data files changes nothing.
        Dim other As String = Path.Combine(dir, "other.zip")
        Using z As New Ionic.Zip.ZipFile
            z.AddEntry("readme.txt", "x")
            z.Save(other)
        End Using
        ' For a zip without the data files, restore1 returns a message instead of an empty string,
        ' and the data stays.
        Assert.NotEqual("", b.restore1(other))
        Assert.Equal("Grocer", T11("select payee from tr1"))
    End Sub

    <Fact>
    Public Sub NewProfileLogsInWithEmptyDataAndDefaultCategories()
        TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        NewProfile("bob")
        ' Creating a profile switches to it and gives it empty data with the 20 default
        ' categories.
        Assert.Equal("bob", S.profile)
        Assert.Equal(2L, T12("select count(*) from tblprofilesall1"))
        Assert.Equal(0L, T11("select count(*) from tr1"))
        Assert.Equal(0L, T11("select count(*) from tbalances1"))
        Assert.Equal(20L, T11("select count(*) from category1"))
        ' A duplicate name is refused, and the current profile stays.
        Assert.Equal("This profile already exists. Please choose another username.", New calnevel.profilesform1().addprofile1("anna", "x"))
        Assert.Equal("bob", S.profile)
    End Sub

    <Fact>
    Public Sub WrongPasswordDoesNotLogIn()
        TestDb.Fresh()
        NewProfile("anna")
        NewProfile("bob")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim f As New calnevel.profilesform1
        ' The password is stored transformed rather than as typed. The same holds for
        ' mprofilesall1, whose checkprofile accepts only the right password.
        Assert.NotEqual("pw", T12("select password from tblprofilesall1 where profiles1='anna'"))
        Dim mp As New calnevel.mprofilesall1
        Assert.True(mp.insertdata1("carl", "pw"))
        Assert.NotEqual("pw", T12("select password from tblprofilesall1 where profiles1='carl'"))
        Assert.True(mp.checkprofile("carl", "pw"))
        Assert.False(mp.checkprofile("carl", "wrong"))
        mp.closecon1()
        S.profile = "bob"
        ' A failed login keeps the current profile and its working data.
        Assert.Equal("Invalid username or password.", f.login1("anna", "wrong"))
        Assert.Equal("Invalid username or password.", f.login1("nobody", "pw"))
        Assert.Equal("bob", S.profile)
        Assert.Equal("Grocer", T11("select payee from tr1"))
    End Sub

    <Fact>
    Public Sub LogInFailsWhenARowOfTheProfileCannotBeCopied()
        TestDb.Fresh()
        NewProfile("anna")
        ' These are two category rows with the same name for one profile. The test expects login1
        ' to throw rather than return a message.
        Run12("insert into category1(category,budget,profile) values('Gifts',0,'anna'),('Gifts',5,'anna')")
        Assert.ThrowsAny(Of Exception)(Function() New calnevel.profilesform1().login1("anna", "pw"))
    End Sub

    <Fact>
    Public Sub EmptyNameNeitherCreatesNorLogsIn()
        TestDb.Fresh()
        S.profile = ""
        Dim f As New calnevel.profilesform1
        ' A blank name counts as empty, so it neither adds a row nor changes the current profile.
        Assert.Equal("Please enter the username.", f.addprofile1("  ", "pw"))
        Assert.Equal("Please enter the username.", f.login1("", ""))
        Assert.Equal(0L, T12("select count(*) from tblprofilesall1"))
        Assert.Equal("", S.profile)
    End Sub

    <Fact>
    Public Sub SaveProfileThenLogInAgainBringsBackAccountAndTransaction()
        TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim m As New calnevel.MDIParent1
        ' saveprofiles1 copies the current working data into test12 under the current profile.
        ' Creating the next profile then empties test11.
        m.saveprofiles1()
        NewProfile("bob")
        Assert.Equal(0L, T11("select count(*) from tr1"))
        Assert.Equal("", New calnevel.profilesform1().login1("anna", "pw"))
        Assert.Equal("anna", S.profile)
        Assert.Equal("Grocer", T11("select payee from tr1"))
        ' Numbers and dates come back with their types, not as text.
        Assert.Equal(12.5, T11("select amount from tr1"))
        Assert.Equal(New Date(2024, 3, 5), T11("select date from tr1"))
        Assert.Equal("Cash", T11("select name1 from tbalances1"))
        Assert.Equal(100.0, T11("select balance from tbalances1"))
    End Sub

    <Fact>
    Public Sub EveryProfileTableComesBackAfterSaveAndLogIn()
        TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim c As New calnevel.database1
        ' Puts one row in each further table that a profile owns.
        For Each sql As String In {
            "insert into tr11(payee,date,amount,credit1,description,category,essentials1,link) values('Plan','1/1/2025','5','0','d','Misc','e','son-school')",
            "insert into rules1(payee,category) values('Grocer','Grocery')",
            "insert into essentials1(payee,category) values('Grocer','Essential')",
            "insert into tblprules1(payee,renameto) values('GROCER 12','Grocer')",
            "insert into billesotf1(payee,billdate,amount) values('Power','2/1/2025','30')",
            "insert into billsr1(payee,day) values('Rent','5')",
            "insert into tax(taxp1,short1) values('80C','savings')",
            "insert into tax1(payee,tax) values('Grocer','80C')",
            "insert into tblfam1(name,relationship) values('Sam','son')",
            "insert into securities1(sec1,buy1,qty,comments) values('ACME','10','3','NSE')",
            "insert into friendsall1(name,email) values('Lee','lee@x')",
            "insert into friendstr1(payee,date,amount,credit1,description) values('Lee','3/1/2024','4','0','taxi')",
            "insert into tblassets1(name1,description,type1) values('Car','red','Vehicle')",
            "insert into tblassetstr1(assetname1,payee,date,amount,credit1) values('Car','Garage','3/2/2024','50','0')",
            "insert into tbletr1(name1,description,date) values('Trip','work','3/3/2024')",
            "insert into tblexrep1(etr1,trid1) values('Trip','1')"}
            c.insertdata1(sql)
        Next
        Dim tables As String() = {"tr1", "tr11", "rules1", "essentials1", "tblprules1", "billesotf1", "billsr1", "tax", "tax1", "tblfam1", "securities1", "friendsall1", "friendstr1", "tblassets1", "tblassetstr1", "tbletr1", "tblexrep1", "tbalances1"}
        Dim m As New calnevel.MDIParent1
        m.saveprofiles1()
        NewProfile("bob")
        Assert.Equal("", New calnevel.profilesform1().login1("anna", "pw"))
        For Each t As String In tables
            ' Each of the 18 tables must hold exactly its one row after the round trip.
            Assert.True(1L = T11("select count(*) from " & t), t)
        Next
        Assert.Equal("son-school", T11("select link from tr11"))
        Assert.Equal(New Date(2025, 2, 1), T11("select billdate from billesotf1"))
        Assert.Equal(20L, T11("select count(*) from category1"))
    End Sub

    <Fact>
    Public Sub SavingTwiceReplacesTheProfileRowsAndLeavesOtherProfiles()
        TestDb.Fresh()
        NewProfile("bob")
        AddAccountAndTransaction("Card", "Cafe")
        Dim m As New calnevel.MDIParent1
        m.saveprofiles1()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        ' Saving the same profile again replaces its rows instead of adding to them. The counts
        ' stay at 1 and 20, and the other profile's row is kept.
        m.saveprofiles1()
        m.saveprofiles1()
        Assert.Equal(1L, T12("select count(*) from tr1 where profile='anna'"))
        Assert.Equal(1L, T12("select count(*) from tbalances1 where profile='anna'"))
        Assert.Equal(20L, T12("select count(*) from category1 where profile='anna'"))
        Assert.Equal("Cafe", T12("select payee from tr1 where profile='bob'"))
        Assert.Equal(2L, T12("select count(*) from tr1"))
    End Sub

    <Fact>
    Public Sub LogOutAsksToSaveThenShowsTheLogIn()
        TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim m As New calnevel.MDIParent1
        ' Yes answers the save prompt, and Cancel closes the login dialog that opens next.
        Dim a As New Answers(DialogResult.Yes, DialogResult.Cancel)
        ' Runs the log-out menu handler through reflection.
        m.GetType().GetMethod("ToolStripMenuItem30_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m, EventArgs.Empty})
        a.Stop()
        Assert.Equal(2, a.Seen.Count)
        ' The second dialog is the login form, recognised by its type name.
        Assert.StartsWith("profilesform1:", a.Seen(1))
        Assert.Equal("Grocer", T12("select payee from tr1 where profile='anna'"))
    End Sub

    <Fact>
    Public Sub AFailedProfileSaveKeepsTheSessionOpen()
        TestDb.Fresh()
        NewProfile("anna")
        ' Dropping a table from test12 makes every save fail.
        Run12("drop table tax")
        Dim m As New calnevel.MDIParent1
        ' The new-form command, log out and closing each show a save prompt, answered Yes, then a
        ' save error, answered OK, which makes six dialogs. The final Cancel is never used.
        Dim a As New Answers(DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.Cancel)
        m.GetType().GetMethod("ShowNewForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m, EventArgs.Empty})
        ' No child form opens after the failed save.
        Assert.Empty(m.MdiChildren)
        m.GetType().GetMethod("ToolStripMenuItem30_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m, EventArgs.Empty})
        S.exitf = False
        Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
        m.GetType().GetMethod("MDIParent1_FormClosing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m, e})
        a.Stop()
        ' Closing is cancelled, so the session stays open.
        Assert.True(e.Cancel)
        Assert.Equal(6, a.Seen.Count)
        Assert.Contains("Profiles save error.", a.Seen(1))
        Assert.Contains("Profile save error.", a.Seen(5))
    End Sub

    <Fact>
    Public Sub MergeAddsTheOtherProfileAndKeepsTheCurrentOne()
        TestDb.Fresh()
        NewProfile("bob")
        AddAccountAndTransaction("Card", "Cafe")
        Dim m As New calnevel.MDIParent1
        m.saveprofiles1()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        Dim f As New calnevel.profilesm1
        f.Show()
        ' The list holds only the other saved profile, not the current one, and TextBox2 starts at
        ' 1.
        Assert.Equal({"bob"}, f.ComboBox1.Items.Cast(Of String).ToArray())
        Assert.Equal("1", f.TextBox2.Text)
        Assert.Equal("Invalid password.", f.merge1("bob", "wrong", 1))
        Assert.Equal(1L, T11("select count(*) from tr1"))
        ' The third argument multiplies the merged amounts, so 12.5 × 2 = 25. The current
        ' profile's own row stays at 12.5.
        Assert.Equal("", f.merge1("bob", "pw", 2))
        f.Close()
        Assert.Equal("anna", S.profile)
        Assert.Equal(25.0, T11("select amount from tr1 where payee='Cafe'"))
        Assert.Equal(12.5, T11("select amount from tr1 where payee='Grocer'"))
        Assert.Equal(2L, T11("select count(*) from tbalances1"))
    End Sub

    <Fact>
    Public Sub DeleteProfileNeedsItsPasswordAndLeavesTheOthers()
        TestDb.Fresh()
        NewProfile("bob")
        AddAccountAndTransaction("Card", "Cafe")
        Dim m As New calnevel.MDIParent1
        m.saveprofiles1()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        m.saveprofiles1()
        Dim f As New calnevel.deleteprofilesall1
        ' A wrong password deletes nothing.
        Assert.Equal("Invalid username or password.", f.deleteprofile1("bob", "wrong"))
        Assert.Equal(1L, T12("select count(*) from tr1 where profile='bob'"))
        Assert.Equal("", f.deleteprofile1("bob", "pw"))
        Assert.Equal(0L, T12("select count(*) from tr1 where profile='bob'"))
        Assert.Equal(0L, T12("select count(*) from tbalances1 where profile='bob'"))
        ' Only the other profile's entry and rows remain.
        Assert.Equal("anna", T12("select profiles1 from tblprofilesall1"))
        Assert.Equal(1L, T12("select count(*) from tr1 where profile='anna'"))
        Assert.Equal("anna", S.profile)
        ' Deleting the current profile clears the current profile name.
        Assert.Equal("", f.deleteprofile1("anna", "pw"))
        Assert.Equal("", S.profile)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndCancelKeepsTheWindowOpen()
        TestDb.Fresh()
        NewProfile("anna")
        AddAccountAndTransaction("Cash", "Grocer")
        ' With exitf false, closing asks whether to save first.
        S.exitf = False
        Dim m As New calnevel.MDIParent1
        Dim closing As MethodInfo = m.GetType().GetMethod("MDIParent1_FormClosing", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
        ' Cancel answers the first closing prompt, and Yes answers the second.
        Dim a As New Answers(DialogResult.Cancel, DialogResult.Yes)
        closing.Invoke(m, {m, e})
        ' Cancel stops the close and saves nothing.
        Assert.True(e.Cancel)
        Assert.Equal(0L, T12("select count(*) from tr1"))
        e = New FormClosingEventArgs(CloseReason.UserClosing, False)
        closing.Invoke(m, {m, e})
        a.Stop()
        Assert.False(e.Cancel)
        ' Yes saves the profile and lets the window close.
        Assert.Contains("Press yes to save and exit current session", a.Seen(1))
        Assert.Equal("Grocer", T12("select payee from tr1 where profile='anna'"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim f As New calnevel.aboutform1
        f.Show()
        ' The label starts with the version of the program's assembly.
        Assert.StartsWith("Version " & GetType(calnevel.aboutform1).Assembly.GetName().Version.ToString, f.Label2.Text)
        f.Button1.PerformClick()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub HelpFileAndKeywordsShipBesideTheProgram()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim pdf As Byte() = File.ReadAllBytes(Path.Combine(dir, "SolteVik2009.pdf"))
        ' A PDF file starts with the bytes %PDF.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(pdf, 0, 4))
        Assert.True(File.Exists(Path.Combine(dir, "ccs51.csv")))
    End Sub

    <Fact>
    Public Sub SearchKeywordsOpenEveryScreenByName()
        TestDb.Fresh()
        Dim src As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ccs51.csv")
        ' The path as search1 writes it (without MONO_IOMAP the backslash is part of the file name).
        Dim csv As String = Application.StartupPath & "\ccs51.csv"
        File.Copy(src, csv, True)
        Dim s As New calnevel.search1
        s.loadkeywordsall1()
        ' loadkeywordsall1 deletes the file after reading it.
        Assert.False(File.Exists(csv))
        Dim s12 As New calnevel.search12
        ' search12 holds one keyword item for each line of the file.
        Assert.Equal(File.ReadAllLines(src).Length, s12.ls3.Items.Count)
        For Each name As String In s12.ls3.Items
            ' Each item must name a form type in the program, matched without regard to case, with
            ' a parameterless constructor, so that a search result can open it.
            Dim t As Type = GetType(calnevel.MDIParent1).Assembly.GetType("calnevel." & name, False, True)
            Assert.True(t IsNot Nothing AndAlso GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing, name)
        Next
        Dim g As New DataGridView
        Dim fm As New Form
        fm.Controls.Add(g)
        fm.Show()
        ' A search for the phrase puts the name of the form to open in column 3 of the first
        ' result row.
        s12.loaddgview1(g, "merge profile")
        Assert.Equal("profilesm1", g.Rows(0).Cells(3).Value)
        fm.Close()
    End Sub
End Class
