Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Threading
Imports Xunit
Imports calnevel

' Every import job through its own screen's worker, with statements under data/imports.
Public Class ImportsTests

    ' A fresh database, the program's en-US culture, an account dated before the statements and two
    ' rules: one exact payee (rules1) and one "contains" rule (trules1).
    Private Shared Sub fresh1()
        TestDb.Fresh()
        ' Set on the test thread, so every import below parses and formats numbers and dates with
        ' en-US rules, whatever the machine's own culture is.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        ' An exact rule for "Coffee House" gives the Food category seen in the OFX and Excel
        ' results; no rule matches Grocery Mart or City Power, so those come out as Misc.
        exec1("insert into rules1 (payee,category) values(@p0,@p1)", "Coffee House", "Food")
        ' A contains rule, so "Acme Payroll" becomes Salary, while "NEFT SALARY ACME" has no
        ' "Payroll" in it and stays Misc.
        exec1("insert into trules1 (payee,category) values(@p0,@p1)", "Payroll", "Salary")
    End Sub

    Private Shared Sub account1(ByVal name1 As String, ByVal balance1 As Double, Optional ByVal acctid1 As String = "")
        ' The values go in as @p0 to @p3 in this order; type1 is always Savings, and an empty
        ' acctid means the account carries no bank id.
        exec1("insert into tbalances1 (name1,acctid,type1,balance,date1) values(@p0,@p1,'Savings',@p2,@p3)", name1, acctid1, balance1, New Date(2023, 12, 31))
    End Sub

    ' A copy of a statement file in its own temp folder, under the given name.
    Private Shared Function data1(ByVal name1 As String, Optional ByVal as1 As String = Nothing) As String
        ' Climbs from the test binary's folder towards the root and stops at the first folder that
        ' holds data/imports, so the statements are found whatever the build output depth is.
        Dim src1 As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(src1, "data", "imports"))
            src1 = Path.GetDirectoryName(src1.TrimEnd(Path.DirectorySeparatorChar))
        End While
        ' Each copy gets its own GUID-named folder, so copies never collide and an
        ' automated-import test can use that folder as the import directory holding only its own
        ' files.
        Dim dir1 As String = Path.Combine(Path.GetTempPath(), "imp" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir1)
        ' as1 renames the copy, as in "Other-statement.qif" or "Savings-jan.qif", where the file
        ' name's prefix matters to the import.
        Dim dest1 As String = Path.Combine(dir1, If(as1, name1))
        File.Copy(Path.Combine(src1, "data", "imports", name1), dest1)
        Return dest1
    End Function

    Private Shared Function text1(ByVal name1 As String, ByVal content1 As String) As String
        Dim dir1 As String = Path.Combine(Path.GetTempPath(), "imp" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir1)
        File.WriteAllText(Path.Combine(dir1, name1), content1)
        Return Path.Combine(dir1, name1)
    End Function

    Private Shared Sub exec1(ByVal sql1 As String, ByVal ParamArray p1() As Object)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = calnevel.My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = sql1
            For i As Integer = 0 To p1.Length - 1
                ' A .NET value such as a Date or Double keeps its type as a parameter here, unlike
                ' a date written into the SQL text.
                cmd1.Parameters.AddWithValue("@p" & i, p1(i))
            Next
            cmd1.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function rows1(ByVal sql1 As String, ByVal ParamArray p1() As Object) As List(Of Object())
        Dim l1 As New List(Of Object())
        Using con1 As New SqlCeConnection
            con1.ConnectionString = calnevel.My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = sql1
            For i As Integer = 0 To p1.Length - 1
                cmd1.Parameters.AddWithValue("@p" & i, p1(i))
            Next
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                Dim r1(5) As Object
                For i As Integer = 0 To 5
                    ' Reading past the query's last column throws, which ends the loop; for
                    ' "Select balance" only r1(0) is set and slots 1 to 5 stay Nothing.
                    Try
                        r1(i) = dr1.GetValue(i)
                    Catch ex As Exception
                        Exit For
                    End Try
                Next
                l1.Add(r1)
            End While
            dr1.Close()
        End Using
        Return l1
    End Function

    ' tr1 as "payee|yyyy-MM-dd|amount|credit|account|category", in date order.
    Private Shared Function tr1() As List(Of String)
        ' Converting amount and credit to Double and formatting with the invariant culture turns
        ' stored values into text like 25.5 or 0, so the expected strings do not depend on how the
        ' database stores the columns.
        Return rows1("Select payee,date,amount,credit1,accounts1,category from tr1 order by date").Select(Function(r) String.Format(CultureInfo.InvariantCulture, "{0}|{1:yyyy-MM-dd}|{2}|{3}|{4}|{5}", r(0), Convert.ToDateTime(r(1)), Convert.ToDouble(r(2)), Convert.ToDouble(r(3)), r(4), r(5))).ToList()
    End Function

    Private Shared Function balance1(ByVal name1 As String) As Double
        ' Takes the first column of the first match; an unknown name leaves the list empty and
        ' indexing it throws.
        Return Convert.ToDouble(rows1("Select balance from tbalances1 where name1=@p0", name1)(0)(0))
    End Function

    <Fact>
    Public Sub OfxImportPutsRowsInChosenAccountWithLedgerBalance()
        fresh1()
        account1("Checking", 1000)
        Dim msg1 As String = New ofxmall1().import1(data1("statement.ofx"), "Checking")
        Assert.Equal("3 transactions imported into Checking.", msg1)
        Assert.Equal(New String() {"Coffee House|2024-01-05|25.5|0|Checking|Food", "Acme Payroll|2024-01-15|0|2500|Checking|Salary", "City Power|2024-01-20|120|0|Checking|Misc"}, tr1())
        ' 1000 - 25.5 + 2500 - 120 = 3354.5, so debits are subtracted from and credits added to
        ' the account's starting balance.
        Assert.Equal(3354.5, balance1("Checking"))
        ' The chosen account had no id before; the import stores the OFX account id on it.
        Assert.Equal("1234567890", rows1("Select acctid from tbalances1 where name1=@p0", "Checking")(0)(0))
        ' The staging table temptr12 must be empty after a successful import.
        Assert.Empty(rows1("Select payee from temptr12"))
    End Sub

    <Fact>
    Public Sub OfxReimportKeepsOneRowPerFitid()
        fresh1()
        account1("Checking", 1000)
        Dim file1 As String = data1("statement.ofx")
        Call New ofxmall1().import1(file1, "Checking")
        Call New ofxmall1().import1(file1, "Checking")
        Dim fitids1 = rows1("Select fitid from tr1 order by fitid").Select(Function(r) r(0).ToString).ToList()
        ' Importing the same file twice still leaves exactly three fitids, one per transaction.
        Assert.Equal(New String() {"2024010501", "2024011502", "2024012003"}, fitids1)
    End Sub

    <Fact>
    Public Sub OfxImportTakesTheAccountIdFromAnotherAccount()
        fresh1()
        ' Savings already holds the id that the OFX file carries, but the import must still go to
        ' the account the user chose.
        account1("Savings", 500, "1234567890")
        account1("Checking", 1000)
        Assert.Equal("3 transactions imported into Checking.", New ofxmall1().import1(data1("statement.ofx"), "Checking"))
        Assert.Equal(3, tr1().Where(Function(s) s.Contains("|Checking|")).Count)
        Assert.Equal(3354.5, balance1("Checking"))
        Assert.Equal(500.0, balance1("Savings"))
        ' The id moves to Checking, and Savings is left with "na" and its balance of 500
        ' unchanged.
        Assert.Equal("na", rows1("Select acctid from tbalances1 where name1=@p0", "Savings")(0)(0))
    End Sub

    <Fact>
    Public Sub QifImportGoesToChosenAccountAndUpdatesBalance()
        fresh1()
        account1("Savings", 500)
        ' The file name's prefix would name another account in the automated import.
        Dim msg1 As String = New qifmall1().import1(data1("statement.qif", "Other-statement.qif"), "Savings")
        Assert.Equal("3 transactions imported into Savings.", msg1)
        ' D1/22'24: the apostrophe year is read as 2024.
        Assert.Equal(New String() {"Grocery Mart|2024-01-08|42.75|0|Savings|Misc", "Acme Payroll|2024-01-16|0|1200|Savings|Salary", "Water Works|2024-01-22|30.1|0|Savings|Misc"}, tr1())
        ' 500 - 42.75 + 1200 - 30.1 = 1627.15, compared to two decimal places to absorb Double
        ' rounding.
        Assert.Equal(1627.15, balance1("Savings"), 2)
    End Sub

    <Fact>
    Public Sub MoneyImportCreatesAccountFromOpeningBalance()
        fresh1()
        ' No account is passed; the account is named and opened from the file itself.
        Dim msg1 As String = New moneyimportall1().import1(New String() {data1("money.qif")})
        Assert.Equal("1 file(s) imported.", msg1)
        ' Categories come from the L lines; "LLeisure:Books" keeps its capital L.
        Assert.Equal(New String() {"Fresh Foods|2024-01-03|64.2|0|Everyday Checking|Groceries", "Acme Payroll|2024-01-10|0|850|Everyday Checking|Salary", "City Library|2024-01-12|15|0|Everyday Checking|Leisure:Books"}, tr1())
        ' 1770.8 is the file's opening balance less 64.2 and 15, plus 850.
        Assert.Equal(1770.8, balance1("Everyday Checking"), 2)
        ' The new category is added to category1 exactly once.
        Assert.Single(rows1("Select category from category1 where category=@p0", "Leisure:Books"))
    End Sub

    ''' <summary>
    ''' upload1 reads the bank and rules settings, so they are set before it is created; they are
    ''' shared settings that stay for later tests, and an empty bank selects the custom layout.
    ''' </summary>
    Private Shared Function upload11(ByVal bank1 As String) As upload1
        calnevel.My.Settings.bank1 = bank1
        calnevel.My.Settings.rules1 = "CSV"
        Return New upload1
    End Function

    <Fact>
    Public Sub SbiCsvImport()
        fresh1()
        account1("SBI Savings", 50000)
        Assert.Equal("3 transactions imported into SBI Savings.", upload11("sbi").import1(data1("sbi.csv"), "SBI Savings"))
        Assert.Equal(New String() {"ATM WDL MUMBAI|2024-01-05|2000|0|SBI Savings|Misc", "NEFT SALARY ACME|2024-01-10|0|75000|SBI Savings|Misc", "BILLPAY ELECTRICITY|2024-01-15|1250.5|0|SBI Savings|Misc"}, tr1())
        ' 50000 - 2000 + 75000 - 1250.5 = 121749.5.
        Assert.Equal(121749.5, balance1("SBI Savings"), 2)
    End Sub

    <Fact>
    Public Sub IciciCsvImportReadsCrDrMark()
        fresh1()
        account1("ICICI", 25000)
        Assert.Equal("3 transactions imported into ICICI.", upload11("icici").import1(data1("icici.csv"), "ICICI"))
        Assert.Equal(New String() {"UPI/SWIGGY/FOOD|2024-01-02|450|0|ICICI|Misc", "NEFT-SALARY-ACME|2024-01-08|0|60000|ICICI|Misc", "CHQ PAID RENT|2024-01-12|15000|0|ICICI|Misc"}, tr1())
        ' 25000 - 450 + 60000 - 15000 = 69550; the Cr/Dr mark alone decides which column each
        ' amount goes into.
        Assert.Equal(69550, balance1("ICICI"), 2)
    End Sub

    <Fact>
    Public Sub CitiCsvImport()
        fresh1()
        account1("Citi", 50000)
        Assert.Equal("3 transactions imported into Citi.", upload11("citi").import1(data1("citi.csv"), "Citi"))
        Assert.Equal(New String() {"POS AMAZON RETAIL|2024-01-03|3499|0|Citi|Misc", "INTEREST CREDIT|2024-01-09|0|120.35|Citi|Misc", "ATM WITHDRAWAL|2024-01-18|5000|0|Citi|Misc"}, tr1())
        ' 50000 - 3499 + 120.35 - 5000 = 41621.35.
        Assert.Equal(41621.35, balance1("Citi"), 2)
    End Sub

    <Fact>
    Public Sub CustomExcelImportReadsDateCells()
        fresh1()
        account1("Wallet", 100)
        Assert.Equal("3 transactions imported into Wallet.", upload11("").import1(data1("custom.xlsx"), "Wallet"))
        Assert.Equal(New String() {"Coffee House|2024-01-05|4.5|0|Wallet|Food", "Salary|2024-01-06|0|2500|Wallet|Misc", "Electricity Board|2024-01-08|60.25|0|Wallet|Misc"}, tr1())
        ' 100 - 4.5 + 2500 - 60.25 = 2535.25; only Coffee House matches a rule.
        Assert.Equal(2535.25, balance1("Wallet"), 2)
    End Sub

    <Fact>
    Public Sub SampleCsvIsTheCustomLayout()
        fresh1()
        account1("Wallet", 0)
        ' Writes the program's own sample text out as a file, so the bundled sample must parse as
        ' the custom layout.
        Assert.Equal("3 transactions imported into Wallet.", upload11("").import1(text1("sample.csv", sample1.sample11), "Wallet"))
    End Sub

    <Fact>
    Public Sub DateAndAmountRules()
        fresh1()
        account1("SBI", 0)
        ' Day-first numeric dates, amounts with INR or Rs. and grouping; a total row without a date is
        ' skipped. The "xls" is tab-separated text, as some banks save it.
        Dim xls1 As String = "Txn Date|Value Date|Description|Ref|Debit|Credit|Balance" & vbCrLf &
            "07/02/2024|07/02/2024|SHOP|1|INR 1,250.50||0" & vbCrLf &
            "8-2-24|8-2-24|REFUND|2||Rs. 10|0" & vbCrLf &
            "Total|||||1250.50|10|"
        ' The pipes only make the layout readable; they become tabs before the file is written,
        ' and the saved name ends in .xls.
        Call upload11("sbi").import1(text1("s.xls", xls1.Replace("|", vbTab)), "SBI")
        ' 07/02/2024 is read as 7 February and 8-2-24 as 8 February 2024; the Total row adds
        ' nothing.
        Assert.Equal(New String() {"SHOP|2024-02-07|1250.5|0|SBI|Misc", "REFUND|2024-02-08|0|10|SBI|Misc"}, tr1())
        ' The custom layout reads month-first dates and ISO dates.
        exec1("Delete from tr1")
        Call upload11("").import1(text1("c.csv", "02/07/2024,A,1,0" & vbCrLf & "2024-02-09,B,2,0"), "SBI")
        ' Under the custom layout the same 02/07/2024 is read as 7 February, month first.
        Assert.Equal(New String() {"A|2024-02-07|1|0|SBI|Misc", "B|2024-02-09|2|0|SBI|Misc"}, tr1())
    End Sub

    <Fact>
    Public Sub OnlineTransactionsImportEachFileByItsFormat()
        fresh1()
        account1("Checking", 1000)
        ' Each file is sent to the parser for its format: the OFX and QIF each give three rows and
        ' the bank CSV is refused, so 3 + 3 = 6.
        Dim msg1 As String = New transimport().import1(New String() {data1("statement.ofx"), data1("statement.qif"), data1("sbi.csv")}, "Checking")
        Assert.Contains("3 transactions imported into Checking.", msg1)
        Assert.Contains("sbi.csv. Invalid format.", msg1)
        Assert.Equal(6, tr1().Count)
    End Sub

    <Fact>
    Public Sub AutomatedImportTakesFilesFromConfiguredFolderAndRemovesThem()
        fresh1()
        ' Checking carries the OFX file's account id, so the OFX rows are sent there by id.
        account1("Checking", 1000, "1234567890")
        account1("Savings", 500)
        Dim ofx1 As String = data1("statement.ofx")
        Dim dir1 As String = Path.GetDirectoryName(ofx1)
        ' Placed in the same folder as the OFX copy; its "Savings-" prefix names the account it is
        ' imported into.
        File.Copy(data1("statement.qif"), Path.Combine(dir1, "Savings-january.qif"))
        Assert.Equal("Configuration saved.", New configuration1().save1(dir1))
        ' save1 stores the folder in the importdir1 setting, which processofx1 then reads.
        Assert.Equal(dir1, calnevel.My.Settings.importdir1)
        Dim b1 As New bulkofxall1
        ' Points the importer at the test database before it runs.
        b1.con11.ConnectionString = calnevel.My.Settings.Test11ConnectionString
        b1.processofx1()
        Assert.Equal("", b1._err1)
        ' Both statements were imported and then deleted from the folder.
        Assert.Empty(Directory.GetFiles(dir1))
        Dim t1 As List(Of String) = tr1()
        Assert.Equal(3, t1.Where(Function(s) s.Contains("|Checking|")).Count)
        Assert.Equal(3, t1.Where(Function(s) s.Contains("|Savings|")).Count)
        Assert.Contains("Acme Payroll|2024-01-15|0|2500|Checking|Salary", t1)
        Assert.Equal(3354.5, balance1("Checking"))
    End Sub

    <Fact>
    Public Sub AutomatedImportReadsATagPerLineIntoTheAccountWithThatId()
        fresh1()
        account1("Checking", 1000, "1234567890")
        ' Puts every tag on a line of its own, so the reader must not depend on all tags sharing
        ' one line.
        Dim ofx1 As String = text1("bank.ofx", File.ReadAllText(data1("statement.ofx")).Replace("<", vbLf & "<"))
        ' processofx1's work for one file, without its message box for an unknown id.
        Dim b1 As New bulkofxall1
        b1.con11.ConnectionString = calnevel.My.Settings.Test11ConnectionString
        ' The connection is opened and closed around loadbal1, as processofx1 does.
        b1.con11.Open()
        b1._err1 = ""
        b1.loadbal1(ofx1)
        b1.con11.Close()
        ' Categories are applied in a separate pass; the Food and Salary results depend on this
        ' call.
        Call New importrules1().updateall()
        Assert.Equal("", b1._err1)
        Assert.Equal(New String() {"Coffee House|2024-01-05|25.5|0|Checking|Food", "Acme Payroll|2024-01-15|0|2500|Checking|Salary", "City Power|2024-01-20|120|0|Checking|Misc"}, tr1())
        Assert.Equal("2024010501", rows1("Select fitid from tr1 order by date")(0)(0))
        ' The id matched Checking, so no further account was created.
        Assert.Equal(1, rows1("Select name1 from tbalances1").Count)
    End Sub

    <Fact>
    Public Sub AutomatedImportLeavesOtherFilesOfAFolderNamedAfterAFormat()
        fresh1()
        account1("Savings", 500)
        ' The folder's name starts with a format name; only files of that format may be taken from
        ' it.
        Dim dir1 As String = Path.Combine(Path.GetTempPath(), "qif" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir1)
        File.WriteAllText(Path.Combine(dir1, "notes.txt"), "Notes on the January statements")
        File.Copy(data1("statement.qif"), Path.Combine(dir1, "Savings-january.qif"))
        Call New configuration1().save1(dir1)
        Dim b1 As New bulkofxall1
        b1.con11.ConnectionString = calnevel.My.Settings.Test11ConnectionString
        b1.processofx1()
        ' The statement was imported and deleted, while notes.txt is left in place.
        Assert.Equal(New String() {Path.Combine(dir1, "notes.txt")}, Directory.GetFiles(dir1))
        Assert.Equal(3, tr1().Count)
    End Sub

    ' processofx1 deletes a statement only when loadbal1 or readfile1 returns, so a file they could not
    ' import must make them throw.
    <Fact>
    Public Sub AutomatedImportKeepsAStatementWithoutAnAccountId()
        fresh1()
        ' Removes the account block, so the statement carries no account id to match.
        Dim ofx1 As String = text1("bank.ofx", File.ReadAllText(data1("statement.ofx")).Replace("<BANKACCTFROM><BANKID>121000248<ACCTID>1234567890<ACCTTYPE>CHECKING</BANKACCTFROM>", ""))
        Dim b1 As New bulkofxall1
        b1._err1 = ""
        Assert.ThrowsAny(Of Exception)(Sub() b1.loadbal1(ofx1))
        ' The error names the file and ends with a line break, so messages for several files can
        ' be joined.
        Assert.Equal("Account not found for " & ofx1 & "." & vbCrLf, b1._err1)
    End Sub

    <Fact>
    Public Sub AutomatedImportKeepsAStatementWhoseRowTheDatabaseRefuses()
        fresh1()
        ' The database refuses one row, as SQL CE refuses a value its column cannot hold.
        exec1("create trigger refuse1 before insert on temptr12 when new.payee='Water Works' begin select raise(abort,'refused'); end")
        Dim b1 As New bulkofxall1
        b1.con11.ConnectionString = calnevel.My.Settings.Test11ConnectionString
        b1.con11.Open()
        Try
            ' readfile1 must throw instead of returning, or processofx1 would delete a statement
            ' it did not fully import; Finally closes the connection even when the assertion
            ' fails.
            Assert.ThrowsAny(Of Exception)(Sub() b1.readfile1(data1("statement.qif", "Savings-jan.qif"), "US", "Test"))
        Finally
            b1.con11.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WrongFormatOrNoAccountImportsNothing()
        fresh1()
        account1("Checking", 1000)
        Dim ofx1 As String = data1("statement.ofx"), qif1 As String = data1("statement.qif")
        ' Without an account each import stops with this message before the file is parsed.
        Assert.Equal("Please select an account.", New ofxmall1().import1(ofx1, ""))
        Assert.Equal("Please select an account.", New qifmall1().import1(qif1, ""))
        Assert.Equal("Please select an account.", upload11("sbi").import1(data1("sbi.csv"), ""))
        Assert.Equal("Please select an account.", New transimport().import1(New String() {ofx1}, ""))
        ' Each parser refuses a file of another format and names the file in the message.
        Assert.Equal("Could not process " & qif1 & ". Invalid format.", New ofxmall1().import1(qif1, "Checking"))
        Assert.Equal("Could not process " & ofx1 & ". Invalid format.", New qifmall1().import1(ofx1, "Checking"))
        Dim icici1 As String = data1("icici.csv")
        Assert.Equal("Could not process " & icici1 & ". Invalid format.", upload11("sbi").import1(icici1, "Checking"))
        Assert.Equal("Could not process " & qif1 & ". Invalid format.", upload11("").import1(qif1, "Checking"))
        ' moneyimportall1 adds its file count after the errors, and a refused file is not counted.
        Assert.Equal("Could not process " & qif1 & ". Invalid format." & vbCrLf & "0 file(s) imported.", New moneyimportall1().import1(New String() {qif1}))
        ' A QIF whose amount is not a number stops in the middle; its staged rows are dropped.
        Dim bad1 As String = text1("bad.qif", "!Type:Bank" & vbCrLf & "D01/08/2024" & vbCrLf & "T-1" & vbCrLf & "PA" & vbCrLf & "^" & vbCrLf & "Tx" & vbCrLf & "^")
        Assert.Equal("Could not process " & bad1 & ". Invalid format.", New qifmall1().import1(bad1, "Checking"))
        ' The valid first row is not kept either: tr1 and the staging table stay empty and the
        ' balance stays at 1000.
        Assert.Empty(tr1())
        Assert.Empty(rows1("Select payee from temptr12"))
        Assert.Equal(1000, balance1("Checking"))
    End Sub
End Class
