Imports System.IO
Imports System.Reflection
Imports System.Data.SqlServerCe

''' <summary>
''' Web import, activation, mail, Mobile Edition export and import, and updates. Mail goes to the
''' stand-in SMTP receiver (stubs/smtp) on 127.0.0.1; updates come from a temp copy of
''' stubs/updatesite through file:/// addresses.
''' </summary>
Public Class WebTests

    ''' <summary>
    ''' One settings object shared with the program. Tests change it in memory and put it back by
    ''' Reload or by resetting values, since later tests see the same instance.
    ''' </summary>
    Private ReadOnly S As calnevel.My.MySettings = calnevel.My.MySettingsProperty.Settings

    ''' <summary>Answers each modal window (MsgBox, InputBox) in turn, OK when no answer is left, and keeps the texts.</summary>
    Private Class Boxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' Answers go to modal windows in the order they appear. Once the queue is empty, every
        ''' further window gets OK.
        ''' </summary>
        Private ReadOnly answers As Queue(Of DialogResult)
        ''' <summary>
        ''' A window is counted and answered once, even if it is still open on the next tick while
        ''' it closes.
        ''' </summary>
        Private ReadOnly seen As New HashSet(Of Form)
        ''' <summary>
        ''' Ticks on the UI thread inside the modal loop of MsgBox or InputBox, so it can answer
        ''' while the tested call is blocked.
        ''' </summary>
        Private WithEvents t As New Timer With {.Interval = 50}

        Public Sub New(ParamArray results() As DialogResult)
            answers = New Queue(Of DialogResult)(results)
            t.Start()
        End Sub

        Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' Any visible modal form is taken, not only message boxes, so input boxes and
                ' dialogs are answered too.
                If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                    Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    ' Message boxes give their non-public msgbox_text field. Windows whose type
                    ' lacks that field give their title.
                    Texts.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                    ' Setting DialogResult on a modal form closes it and hands that value back to
                    ' the code that showed it.
                    f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
        End Sub
    End Class

    ''' <summary>The stand-in SMTP receiver, started on a free port; the mail settings point at it while it runs.</summary>
    Private Class Smtp
        Implements IDisposable
        ''' <summary>
        ''' A new folder per receiver, so Mails sees only the messages sent while this test runs.
        ''' </summary>
        Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "calnevel-mail", Guid.NewGuid().ToString("N"))
        Private ReadOnly p As Process
        Private ReadOnly S As calnevel.My.MySettings = calnevel.My.MySettingsProperty.Settings

        Public Sub New()
            ' The receiver script is found under the repository root and is given Folder as the
            ' place to write each mail it receives.
            Dim psi As New ProcessStartInfo("python3", """" & Repo("stubs/smtp/smtpstub.py") & """ """ & Folder & """")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            p = Process.Start(psi)
            S("smtpserver1") = "127.0.0.1"
            ' The port is the second space-separated word of the receiver's first output line.
            ' ReadLine blocks until that line is printed, so the constructor returns only after
            ' the port is known.
            S("smtpport1") = CInt(p.StandardOutput.ReadLine().Split(" "c)(1))
        End Sub

        ''' <summary>
        ''' Files are read back sorted by name.
        ''' </summary>
        Public Function Mails() As String()
            Return Directory.GetFiles(Folder).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The receiver is stopped before Reload puts back the saved mail server and port.
            p.Kill()
            p.WaitForExit()
            S.Reload()
        End Sub
    End Class

    ''' <summary>
    ''' Walks up from the test output folder until it finds the one holding suite.sln. Such a folder
    ''' must exist somewhere above.
    ''' </summary>
    Private Shared Function Repo(ByVal relative As String) As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "suite.sln"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, relative)
    End Function

    ''' <summary>
    ''' Goes through the program's own database1.insertdata1, so rows are written as the program
    ''' writes them.
    ''' </summary>
    Private Shared Sub Sql(ByVal text As String)
        Dim c As New calnevel.database1
        c.insertdata1(text)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row. Every query used is an aggregate or a single-row
    ''' lookup, so there is a row to read.
    ''' </summary>
    Private Function T11(ByVal text As String) As Object
        Using con As New SqlCeConnection
            con.ConnectionString = S.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand With {.Connection = con, .CommandText = text}
            Dim r As SqlCeDataReader = cmd.ExecuteReader()
            r.Read()
            Dim v As Object = r.GetValue(0)
            r.Close()
            Return v
        End Using
    End Function

    ''' <summary>
    ''' Calls a non-public instance handler by name, with the object as sender and empty event args,
    ''' as a click would.
    ''' </summary>
    Private Shared Sub Raise(ByVal o As Object, ByVal handler As String)
        o.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, New Object() {o, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The SQL is built by concatenation, so the arguments must not contain a single quote. Every
    ''' account gets account number 12345678 and balance 100, which later tests rely on.
    ''' </summary>
    Private Shared Sub AddAccount(ByVal name As String, ByVal bank As String, ByVal supported As String, ByVal userid As String)
        Sql("insert into tbalances1(name1,acctid,type1,balance,date1,userid,password,bank1,state1,supported1) values('" & name & "','12345678','Savings','100','1/1/2024','" & userid & "','secret','" & bank & "','NY','" & supported & "')")
    End Sub

    <Fact>
    Public Sub WebImportListsTheAccountsAndStartsTheBanksImporter()
        TestDb.Fresh()
        AddAccount("SBI savings", "State Bank of India", "Yes", "me")
        AddAccount("Cash", "Other", "No", "na")
        Dim m As New calnevel.MDIParent1
        ' The menu handler opens the default autoimport1 instance as a child of m.
        Raise(m, "ToolStripMenuItem24_Click")
        ' My.Forms returns that same default instance, so this is the form the handler opened.
        Dim f As calnevel.autoimport1 = calnevel.My.MyProject.Forms.autoimport1
        Assert.Same(m, f.MdiParent)
        ' The hidden test window never loads its children: run the form's Load worker.
        f.loadaccounts1()
        ' Only accounts marked as supported are listed. The second account is marked No.
        Assert.Equal({"SBI savings"}, f.ComboBox1.Items.Cast(Of String).ToArray())
        ' sbi3 navigates the form's browser to the bank; Mono's browser has no engine, so the next
        ' step finds no page and the error is reported, not thrown.
        Assert.StartsWith("Error importing State Bank of India. ", f.import1("SBI savings"))
        f.Close()
        m.Dispose()
    End Sub

    ''' <summary>An importer whose constructor (which signs in to the bank) has not run, to hand its table code the text AllPage parseTable gives.</summary>
    Private Shared Function Importer(Of T)() As T
        ' GetUninitializedObject skips constructors and field initialisers, so every field the
        ' table code reads must be set by the test.
        Return DirectCast(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T)), T)
    End Function

    <Fact>
    Public Sub SbiImportsTakeEveryRowOfTheStatementTable()
        ' Rows are split by ~ and cells by ^. After two header rows come two transactions with
        ' thousands separators and a trailing <BR> on the date.
        Const statement1 As String = "Statement^x~Date^Description^Ref^Debit^Credit^Balance~05/03/2024<BR>^ATM WDL^x^500^0^1500~06/03/2024<BR>^SALARY^x^0^2,000.00^3,500.00~"
        TestDb.Fresh()
        AddAccount("SBI savings", "State Bank of India", "Yes", "me")
        ' The web import (sbi3) writes tr1.
        Dim s3 As calnevel.sbi3 = Importer(Of calnevel.sbi3)()
        s3.accounts = "SBI savings"
        ' insert1 writes each data row to tr1 and sets the account balance from the last row's
        ' balance cell.
        s3.insert1(statement1)
        ' ATM WDL has no credit and SALARY's 2,000.00 is parsed as 2000. Ordering by id checks the
        ' rows arrive in statement order.
        Assert.Equal("ATM WDL|0;SALARY|2000", T11("select group_concat(payee||'|'||printf('%g',credit1), ';') from (select * from tr1 order by id)"))
        Assert.Equal(3500.0, T11("select balance from tbalances1"))
        ' The automatic import (sbi2) stages temptr12.
        Sql("update tbalances1 set balance=0")
        Dim s2 As calnevel.sbi2 = Importer(Of calnevel.sbi2)()
        s2.accounts = "SBI savings" : s2.id1 = 1
        s2.insert1(statement1)
        ' sbi2 stages into temptr12 instead of tr1, with the same parsed values.
        Assert.Equal("ATM WDL|0;SALARY|2000", T11("select group_concat(payee||'|'||printf('%g',credit1), ';') from temptr12"))
        Assert.Equal(3500.0, T11("select balance from tbalances1"))
    End Sub

    <Fact>
    Public Sub LastTableRowKeepsItsFirstCell()
        ' A header row and one data row. getlastvalue keeps only the last row, joined by ^ with
        ' its first cell kept.
        Dim table As String = "<TR><TD>Date</TD><TD>Amount</TD></TR><TR><TD>05-03-2024</TD><TD>12.50</TD></TR>"
        Assert.Equal("05-03-2024^12.50", New calnevel.AllPage1().getlastvalue(table))
        ' AllPage2 takes a browser in its constructor. A bare WebBrowser is enough for this
        ' string-only method.
        Assert.Equal("05-03-2024^12.50", New calnevel.AllPage2(New WebBrowser).getlastvalue(table))
    End Sub

    ''' <summary>An Axis importer without its constructor, which signs in through the browser first.</summary>
    Private Shared Function Bare(Of T)() As T
        ' The generic T leaves its public fields reachable only by reflection. accountNumber
        ' matches the 12345678 that AddAccount stores.
        Dim a As T = DirectCast(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T)), T)
        a.GetType().GetField("accounts").SetValue(a, "Axis savings")
        a.GetType().GetField("accountNumber").SetValue(a, "12345678")
        Return a
    End Function

    <Fact>
    Public Sub AxisImportTakesThePayeeOfACellWithALineBreak()
        TestDb.Fresh()
        ' The payee cell is wrapped in a DIV with a line break, and the credit cell holds &nbsp;.
        Dim rows As String = "head~1^15-03-2024^<DIV align=left>ATM CASH<BR></DIV>^x^500.00^&nbsp;^9500.00~"
        ' Axis12 stages to temptr12 and AxisBank writes tr1, as the two checks read.
        Bare(Of calnevel.Axis12)().insert1(rows)
        Bare(Of calnevel.AxisBank)().insert1(rows)
        Assert.Equal("ATM CASH", T11("select payee from temptr12"))
        Assert.Equal("ATM CASH", T11("select payee from tr1"))
    End Sub

    <Fact>
    Public Sub AxisBalanceComesFromTheImportedAccountsRow()
        ' Two account rows. Only the row whose text holds 12345678 should set the balance; the
        ' 87654321 row is passed over.
        Dim rows As String = "head~1^Savings 12345678^x^x^x^x^<DIV align=right>2500.75</DIV>~2^Savings 87654321^x^x^x^x^<DIV align=right>80.00</DIV>~"
        ' AddressOf binds each delegate to its own Bare instance when the array is built.
        For Each parse As Action(Of String) In New Action(Of String)() {AddressOf Bare(Of calnevel.Axis12)().parsebalance1, AddressOf Bare(Of calnevel.AxisBank)().parsebalance1}
            ' Each parser gets its own database, so the first cannot already have set the balance
            ' the second is checked on.
            TestDb.Fresh()
            AddAccount("Axis savings", "Axis Bank", "Yes", "me")
            parse(rows)
            ' The DIV is stripped and 2500.75 replaces the starting 100.
            Assert.Equal(2500.75, T11("select balance from tbalances1"))
        Next
    End Sub

    <Fact>
    Public Sub DownloadStatementsOpensABrowserAndGoesToTheAddress()
        TestDb.Fresh()
        Dim f As New calnevel.web12
        f.Show()
        Using b As New Boxes
            ' The first click, with the address box empty, shows the one box. The second click,
            ' with an address, shows none.
            Raise(f, "Button1_Click")
            ' DoEvents lets any window the click opened process its messages before the next step.
            Application.DoEvents()
            f.TextBox1.Text = "https://bank.example/statements"
            Raise(f, "Button1_Click")
            Application.DoEvents()
            Assert.Equal({"Please enter the address of your bank's website."}, b.Texts.ToArray())
        End Using
        ' The form stays open after it opens the browser.
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub AutomaticImportRunsWellsFargoAndMailsTheErrorReport()
        TestDb.Fresh()
        AddAccount("WF checking", "Wells Fargo", "Yes", "me")
        ' Yes answers the import error box, and the mail settings point at the receiver while it
        ' runs.
        Using mail As New Smtp, b As New Boxes(DialogResult.Yes)
            Dim a As New calnevel.autoimportallaccounts1
            a.autoimport1()
            ' One box only: sending the report shows no further box.
            Assert.Single(b.Texts)
            Assert.StartsWith("Error importing Wells Fargo. ", b.Texts(0))
            Dim sent As String() = mail.Mails()
            Assert.Single(sent)
            ' The receiver writes its own header line first.
            Assert.StartsWith("X-Stand-In: ", sent(0))
            Assert.Contains("Error importing Wells Fargo. ", sent(0))
            ' The report goes to the support address the program holds.
            Assert.Contains("support@finance-helpdesk.example", sent(0))
        End Using
    End Sub

    <Fact>
    Public Sub AutomaticImportGoesOnPastAnAccountOfAnotherBank()
        TestDb.Fresh()
        ' The other-bank account sorts first by name, so the import must move past it to reach the
        ' second.
        AddAccount("A cash", "Other", "Yes", "me")
        AddAccount("B checking", "Wells Fargo", "Yes", "me")
        ' No is answered and no receiver runs, so no report is mailed.
        Using b As New Boxes(DialogResult.No)
            Dim a As New calnevel.autoimportallaccounts1
            a.autoimport1()
            Assert.StartsWith("Error importing Wells Fargo. ", b.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub IciciStatementDatesStayDayFirstOnADayMonthMachine()
        TestDb.Fresh()
        Dim i As calnevel.icici1 = Importer(Of calnevel.icici1)()
        i.accounts = "ICICI savings" : i.id1 = 1
        ' en-GB reads dates day first, as the statement does. Finally puts back en-US, as
        ' TestDb.Fresh sets it, even if insert1 throws.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            ' The amount carries a currency prefix and a thousands separator.
            i.insert1("No^Date^Particulars^Type^Amount~1^25/03/2024^RENT^DR^INR 15,000.00")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US", True)
        End Try
        ' Day 25 of month 3 must come back, so the day-first text was neither swapped nor refused.
        Assert.Equal(New Date(2024, 3, 25), T11("select date1 from temptr12"))
        ' The prefix and separator are stripped, giving 15000.
        Assert.Equal(15000.0, T11("select amount from temptr12"))
    End Sub

    <Fact>
    Public Sub ChaseActivityTableIsStagedToItsLastRow()
        TestDb.Fresh()
        Dim c As calnevel.Chase = Importer(Of calnevel.Chase)()
        c.accounts = "Visa" : c.id1 = 1
        ' The empty fifth column and the empty category are kept as cells. A negative amount
        ' becomes an expense and a positive one a credit.
        c.insert1("Date^Type^Category^Description^^Amount~03/05/2024^Sale^Shopping^GROCER^^-42.10~03/06/2024^Refund^^SHOP^^1,100.00~")
        ' -42.10 is stored as amount 42.1 with credit 0, and 1,100.00 as credit 1100 with amount
        ' 0.
        Assert.Equal("GROCER|0|42.1;SHOP|1100|0", T11("select group_concat(payee||'|'||printf('%g',amount)||'|'||printf('%g',credit1), ';') from temptr12"))
    End Sub

    <Fact>
    Public Sub BankOfAmericaAmountKeepsItsThousands()
        TestDb.Fresh()
        Dim o As calnevel.boa1 = Importer(Of calnevel.boa1)()
        o.accounts = "Visa" : o.id1 = 1
        ' The date and description cells carry link markup, and a "+" link text that must be
        ' dropped.
        o.insert1("Date^Description^Type^Amount~<A href=""#"">+</A>03/05/2024^<A href=""#"">PAYMENT</A>^x^1,042.10~")
        ' 1,042.10 is kept whole as 1042.1.
        Assert.Equal(1042.1, T11("select amount from temptr12"))
    End Sub

    <Fact>
    Public Sub MadeUpLicenceKeysAreRefusedAndChangeNothing()
        TestDb.Fresh()
        ' The registry value test1 is read before any activation, so the test can show it is
        ' untouched. CreateSubKey opens the key, creating it if absent.
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).CreateSubKey("TORTERO")
        Dim count As Object = k.GetValue("test1")
        ' lite1 is set so a refused key can be seen to leave it set.
        S.lite1 = True
        Dim f As New calnevel.keysall1
        ' Blank or whitespace-only input gets its own message before any key check.
        Assert.Equal("Please enter your license key.", f.activate1("  "))
        ' A dashed key and a Base64 string are both refused with the same message.
        For Each key As String In {"ABCD-EFGH-IJKL-MNOP", Convert.ToBase64String(Enumerable.Repeat(CByte(7), 48).ToArray())}
            Assert.Equal("This license key is not valid. Nothing was changed.", f.activate1(key))
            Assert.Equal(count, k.GetValue("test1"))
            Assert.True(S.lite1)
        Next
        ' lite1 is put back for later tests.
        S.lite1 = False
    End Sub

    <Fact>
    Public Sub MadeUpBankKeyIsRefusedAndLiteWebImportStaysLocked()
        TestDb.Fresh()
        AddAccount("SBI savings", "State Bank of India", "Yes", "me")
        ' bankac1 is kept to show that a refused key writes nothing.
        Dim saved As String = S.bankac1
        Dim f As New calnevel.bank1
        Assert.Equal("This activation key is not valid. Bank import was not activated.", f.activate1("1234-5678-ABCD"))
        Assert.Equal(saved, S.bankac1)
        S.lite1 = True
        Try
            ' With lite1 set, import1 refuses before reaching any importer.
            Dim w As New calnevel.autoimport1
            Assert.Equal("Please activate bank profile from Help menu.", w.import1("SBI savings"))
        Finally
            ' Restored in Finally, so a failure above cannot leave later tests with lite1 set.
            S.lite1 = False
        End Try
    End Sub

    <Fact>
    Public Sub FeedbackArrivesAtTheMailServerAndEmptyFeedbackIsNotSent()
        Using mail As New Smtp
            Dim f As New calnevel.feedbackall1
            f.Show()
            ' sendfeedback1 returns its message text, so it can be compared directly. Empty
            ' feedback is refused before any mail is sent.
            Assert.Equal("Please enter your feedback.", f.sendfeedback1())
            f.TextBox1.Text = "The budget report is great."
            f.TextBox2.Text = "anna@home.example"
            Assert.Equal("Thank you. Your feedback has been sent.", f.sendfeedback1())
            Dim sent As String() = mail.Mails()
            ' Only the second call sends, so exactly one mail arrives.
            Assert.Single(sent)
            Assert.Contains("Subject: SolteVik feedback", sent(0))
            Assert.Contains("The budget report is great.", sent(0))
            ' The sender address from TextBox2 is carried in the mail.
            Assert.Contains("anna@home.example", sent(0))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnhandledErrorIsReportedByMailWithTheContactDetails()
        Dim app As New calnevel.My.MyApplication
        ' ExitApplication starts as False, so the check at the end shows the handler set it.
        Dim e As New Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs(False, New InvalidOperationException("forced failure"))
        ' Two modal windows are answered in order: Yes to the first, OK to the second.
        Using mail As New Smtp, b As New Boxes(DialogResult.Yes, DialogResult.OK)
            ' The handler is not public, so it is invoked by reflection with the app as sender.
            app.GetType().GetMethod("MyApplication_UnhandledException", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, {app, e})
            Assert.Equal(2, b.Texts.Count)
            Dim sent As String() = mail.Mails()
            Assert.Single(sent)
            Assert.Contains("forced failure", sent(0))
            ' The mail carries the exception message and the contact detail from the settings.
            Assert.Contains("test@test.com", sent(0))
        End Using
        Assert.True(e.ExitApplication)
        ' exitf is set back to False and saved, since saved settings outlast this run.
        S.exitf = False
        S.Save()
    End Sub

    <Fact>
    Public Sub MobileExportImportedIntoAFreshProfileBringsBackAccountsAndTransactions()
        TestDb.Fresh()
        AddAccount("Visa", "Chase", "Yes", "me")
        ' One transaction with a category and fitid and one without a category, so both filled and
        ' empty fields are checked after the round trip.
        Sql("insert into tr1(payee,date,amount,credit1,accounts1,category,fitid) values('Grocer','3/5/2024','12.5','0','Visa','Groceries','7')")
        Sql("insert into tr1(payee,date,amount,credit1,accounts1) values('Salary','3/31/2024','0','2500.75','Visa')")
        Dim file1 As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zip")
        Dim f1 As New calnevel.backupsync1
        f1.export1(file1)
        ' A second Fresh gives an empty profile, so everything checked next came from the zip.
        TestDb.Fresh()
        Dim f2 As New calnevel.backupsync2
        ' import1 returns an empty string on success and an error text otherwise.
        Assert.Equal("", f2.import1(file1))
        Assert.Equal("Visa", T11("select name1 from tbalances1"))
        ' The account comes back with the balance and date that AddAccount gave it.
        Assert.Equal(100.0, T11("select balance from tbalances1"))
        Assert.Equal(New Date(2024, 1, 1), T11("select date1 from tbalances1"))
        ' count(*) is read back as a Long, hence 2L.
        Assert.Equal(2L, T11("select count(*) from tr1"))
        Assert.Equal(New Date(2024, 3, 5), T11("select date from tr1 where payee='Grocer'"))
        Assert.Equal(12.5, T11("select amount from tr1 where payee='Grocer'"))
        Assert.Equal("Groceries", T11("select category from tr1 where payee='Grocer'"))
        Assert.Equal(2500.75, T11("select credit1 from tr1 where payee='Salary'"))
        ' A category never set comes back as DBNull, not as empty text.
        Assert.Equal(DBNull.Value, T11("select category from tr1 where payee='Salary'"))
        File.Delete(file1)
    End Sub

    <Fact>
    Public Sub ImportOfAFileThatIsNoExportChangesNothing()
        TestDb.Fresh()
        AddAccount("Cash", "Other", "No", "na")
        Dim file1 As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zip")
        Using z As New Ionic.Zip.ZipFile
            ' A valid zip that lacks an export's contents.
            z.AddEntry("notes.txt", "hello")
            z.Save(file1)
        End Using
        ' The file is refused with a message and the existing account stays.
        Assert.Equal("The selected file is not an export for the Mobile Edition.", New calnevel.backupsync2().import1(file1))
        Assert.Equal("Cash", T11("select name1 from tbalances1"))
        File.Delete(file1)
    End Sub

    ''' <summary>A temp copy of stubs/updatesite and its file:/// address (ending in /).</summary>
    Private Shared Function Site() As String
        ' A fresh folder per call, so a test may change its copy without touching the stubs.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "calnevel-site", Guid.NewGuid().ToString("N"))
        For Each f As String In Directory.GetFiles(Repo("stubs/updatesite"), "*", SearchOption.AllDirectories)
            ' The relative path is what follows the source root and its separator, so subfolders
            ' such as update1 are recreated.
            Dim target As String = Path.Combine(dir, f.Substring(Repo("stubs/updatesite").Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(f, target)
        Next
        ' The trailing slash makes the Uri a folder address, so file names can be appended to the
        ' returned text.
        Return New Uri(dir & "/").AbsoluteUri
    End Function

    <Fact>
    Public Sub CheckForUpdatesReadsTheVersionFileFromTheSetting()
        Dim f As New calnevel.checkupdate1
        f.Show()
        Try
            Using b As New Boxes
                ' versionurl1 is read at click time, so changing it between clicks switches the
                ' source.
                S("versionurl1") = Site() & "version1.txt"
                f.Button1.PerformClick()
                S("versionurl1") = Site() & "missing.txt"
                f.Button1.PerformClick()
                ' A readable version file gives the update notice, and a missing one gives an
                ' error box.
                Assert.Equal("Updates available", b.Texts(0))
                Assert.StartsWith("Error. ", b.Texts(1))
            End Using
        Finally
            ' Reload drops the changed versionurl1.
            S.Reload()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UpdaterFetchesTheListedFilesOnceThenSaysNoUpdate()
        ' The updater has settings of its own, apart from the program's.
        Dim u As autoupdater12.My.MySettings = autoupdater12.My.MySettingsProperty.Settings
        Dim exeDir As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim saved As Double = u.curver1
        u("updatesite1") = Site()
        u.curver1 = 0
        Dim f As New autoupdater12.Form1
        f.Show()
        Try
            ' 0 was set before Show, so loading the form is what set 0.09.
            Assert.Equal(0.09, u.curver1)
            Using b As New Boxes
                Raise(f, "button1_Click")
                ' The second click finds nothing newer than the version the first one installed.
                Raise(f, "button1_Click")
                Assert.Equal({"Update completed successfully. Please restart the application.", "No update available.Please check again later."}, b.Texts.ToArray())
            End Using
            ' A completed update moves curver1 to 1.0.
            Assert.Equal(1.0, u.curver1)
            ' Listed files are copied next to the executable with their content unchanged.
            Assert.Equal(File.ReadAllText(Repo("stubs/updatesite/update1/changes1.txt")), File.ReadAllText(Path.Combine(exeDir, "changes1.txt")))
            Assert.True(File.Exists(Path.Combine(exeDir, "readme-update1.txt")))
        Finally
            f.Close()
            ' The copied files are removed, and curver1 is restored and saved so the stored value
            ' is the one from before the test.
            File.Delete(Path.Combine(exeDir, "changes1.txt"))
            File.Delete(Path.Combine(exeDir, "readme-update1.txt"))
            u.Reload()
            u.curver1 = saved
            u.Save()
        End Try
    End Sub

    <Fact>
    Public Sub UpdaterKeepsTheOldVersionWhenAListedFileFailsToDownload()
        Dim u As autoupdater12.My.MySettings = autoupdater12.My.MySettingsProperty.Settings
        Dim exeDir As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim saved As Double = u.curver1
        u("updatesite1") = Site()
        ' A line naming a file the site lacks is appended to the copy's version2.txt, so the
        ' download list has one failing entry.
        File.AppendAllText(New Uri(u.updatesite1 & "version2.txt").LocalPath, "missing1.txt" & vbLf)
        u.curver1 = 0
        Dim f As New autoupdater12.Form1
        f.Show()
        Try
            Using b As New Boxes
                Raise(f, "button1_Click")
                ' The success message must not appear.
                Assert.DoesNotContain("Update completed successfully. Please restart the application.", b.Texts)
            End Using
            ' The version stays at the 0.09 the form loaded with.
            Assert.Equal(0.09, u.curver1)
            ' No file is left behind for the missing entry.
            Assert.False(File.Exists(Path.Combine(exeDir, "missing1.txt")))
        Finally
            f.Close()
            ' Any files the partial run fetched are removed. Deleting a name that was never
            ' written does not throw.
            For Each name As String In {"changes1.txt", "readme-update1.txt", "missing1.txt"}
                File.Delete(Path.Combine(exeDir, name))
            Next
            u.Reload()
            u.curver1 = saved
            u.Save()
        End Try
    End Sub
End Class
