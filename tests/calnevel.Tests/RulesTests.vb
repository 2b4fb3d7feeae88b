Imports System.Data.SqlServerCe
Imports System.Reflection

''' <summary>
''' Category menu (categories and budget, category/tax/essentials/vendor rules), Tools > Reset
''' Categories and Reset rules, and how importrules1 applies the rules to staged transactions.
''' </summary>
Public Class RulesTests

    ''' <summary>
    ''' Runs one statement against the working database through the program's own database1 class.
    ''' </summary>
    Private Shared Sub sql(ByVal text As String)
        Dim c As New calnevel.database1
        c.insertdata1(text)
    End Sub

    ''' <summary>
    ''' Reads the first two columns of every row as "first|second" over its own connection to the
    ''' Test11 database. Each query must therefore select at least two columns, and a null column
    ''' reads as an empty string.
    ''' </summary>
    Private Shared Function rows(ByVal text As String) As List(Of String)
        Dim l As New List(Of String)
        Using con As New SqlCeConnection
            con.ConnectionString = calnevel.My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = text
            Dim r As SqlCeDataReader = cmd.ExecuteReader
            While r.Read
                l.Add(r.GetValue(0).ToString & "|" & r.GetValue(1).ToString)
            End While
            ' The reader is closed before the Using block disposes the connection.
            r.Close()
        End Using
        Return l
    End Function

    Private Shared Sub addtr1(ByVal payee As String, ByVal amount As String)
        ' Every row added here shares the Cash account, one date and the Misc category, so only
        ' the vendor and the amount tell rows apart.
        sql("insert into tr1(payee,accounts1,date,amount,credit1,category) values('" & payee & "','Cash','3/5/2024','" & amount & "','0','Misc')")
    End Sub

    ''' <summary>Stages an imported transaction the way the importers do, for importrules1.</summary>
    Private Shared Sub stage(ByVal payee As String, ByVal fitid As String)
        ' Staged rows all carry amount 10, and the fitid keeps them distinct.
        sql("insert into temptr12(payee,date1,amount,credit1,accounts,fitid) values('" & payee & "','3/5/2024','10','0','Cash','" & fitid & "')")
    End Sub

    ''' <summary>Runs a private event handler of a form, as the control's event would.</summary>
    Private Shared Sub raise(ByVal f As Form, ByVal handler As String, ByVal e As EventArgs)
        ' The form itself is passed as the sender. GetMethod returns Nothing for a misspelt
        ' handler name, and the Invoke then fails.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, e})
    End Sub

    ''' <summary>Runs action and presses OK on every message box it shows; returns their texts.</summary>
    Private Shared Function answered(ByVal action As Action) As List(Of String)
        ' A message box is modal, so action blocks until the box closes. The Windows Forms timer
        ' still ticks on the same thread inside the box's message loop, and that is where each box
        ' is found and closed.
        Dim seen As New List(Of String)
        Dim t As New Timer
        t.Interval = 50
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list first, because closing a form
                               ' changes Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       ' The box is recognised by its type name, and its text is
                                       ' read from the private msgbox_text field. Closing it
                                       ' returns control to action.
                                       seen.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).ToString)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    <Fact>
    Public Sub CategoriesAndBudget_AddsACategoryAndKeepsTheDefaults()
        TestDb.Fresh()
        Dim f As New calnevel.categoryb1
        f.Show()
        Dim r As DataRow = f.DataSet1.category1.NewRow()
        r("category") = "Pets"
        r("budget") = 300
        f.DataSet1.category1.Rows.Add(r)
        ' Button1 saves the new row, and the save message is answered and checked.
        Dim msgs = answered(Sub() f.Button1.PerformClick())
        Assert.Contains(msgs, Function(m) m.Contains("Category and Budget updated"))
        Assert.Contains("Pets|300", rows("select category,budget from category1"))

        ' Column 2 is the delete column. Row 0 is a default category, so the delete is refused
        ' with a message.
        msgs = answered(Sub() raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 0)))
        Assert.Contains(msgs, Function(m) m.Contains("Default categories cannot be deleted."))
        ' Twenty default rows plus the new one.
        Assert.Equal(21, rows("select category,budget from category1").Count)

        ' The new category sits after the twenty defaults, at index 20, so it can be deleted.
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 20))
        Assert.DoesNotContain("Pets|300", rows("select category,budget from category1"))
        ' The grid's extra new-row line is subtracted from the count.
        Assert.Equal(20, f.DataGridView1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoriesAndBudget_DeleteKeepsBudgetsNotYetUpdated()
        TestDb.Fresh()
        sql("insert into category1(category,budget) values('Pets',300)")
        Dim f As New calnevel.categoryb1
        f.Show()
        ' This budget edit on row 0 is not saved, and it must survive the deletion of another row.
        f.DataSet1.category1.Rows(0)("budget") = 500
        answered(Sub() raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 20)))
        ' The delete does not reload the data set, so the pending edit is not lost.
        Assert.Equal(500.0, CDbl(f.DataSet1.category1.Rows(0)("budget")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SpendingCategoryRule_GivesTheVendorsTransactionsItsCategory()
        TestDb.Fresh()
        addtr1("Starbucks", "4")
        addtr1("Shell", "30")
        Dim f As New calnevel.rulesall1
        f.Show()
        ' The vendor list is filled from the payees in tr1.
        Assert.Contains("Starbucks", f.ComboBox1.Items.Cast(Of String)())
        f.ComboBox1.Text = "Starbucks"
        f.ComboBox2.SelectedValue = "Dining Out"
        Assert.Contains("Dining Out", f.addrule1(f.ComboBox1.Text, f.ComboBox2.Text))
        ' The rule recategorises only that vendor's existing tr1 rows, and the other vendor keeps
        ' Misc.
        Assert.Equal({"Shell|Misc", "Starbucks|Dining Out"}, rows("select payee,category from tr1 order by payee"))
        ' Closing the transactions screen rebuilds rules1 from tr1; the rule is still there.
        Dim c As New calnevel.changetax1
        c.loadtrrules1()
        Assert.Contains("Starbucks|Dining Out", rows("select payee,category from rules1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ViewCategoryRules_ListsRulesAndDeletesOne()
        TestDb.Fresh()
        sql("insert into rules1(payee,category) values('Shell','Gas')")
        sql("insert into rules1(payee,category) values('Amazon','Shopping')")
        Dim f As New calnevel.rules1
        f.Show()
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' Rules are listed by payee, so the second one inserted comes first.
        Assert.Equal("Amazon", f.DataGridView1.Rows(0).Cells(0).Value)
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 0))
        ' Deleting row 0 removes that rule from both rules1 and the grid.
        Assert.Equal({"Shell|Gas"}, rows("select payee,category from rules1"))
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub TaxProvisions_SavesANewProvision()
        TestDb.Fresh()
        Dim f As New calnevel.tax1
        f.Show()
        Dim r As DataRow = f.DataSet1.tax.NewRow()
        r("taxp1") = "80C"
        r("short1") = "Life insurance"
        f.DataSet1.tax.Rows.Add(r)
        ' Button1 saves the new data set row, and the confirmation box is answered.
        Dim msgs = answered(Sub() f.Button1.PerformClick())
        Assert.Contains(msgs, Function(m) m.Contains("Tax details updated"))
        Assert.Equal({"80C|Life insurance"}, rows("select taxp1,short1 from tax"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TaxRule_ShowsInTheTransactionsTaxColumn()
        TestDb.Fresh()
        sql("insert into tax(taxp1,short1) values('80C','Life insurance')")
        addtr1("LIC", "500")
        addtr1("Shell", "30")
        Dim f As New calnevel.taxr1
        f.Show()
        ' With a single provision on file, the combo starts on it.
        Assert.Equal("80C", f.ComboBox2.Text)
        f.addrule1("LIC", f.ComboBox2.Text)
        Assert.Equal({"LIC|80C"}, rows("select payee,tax from tax1"))
        f.Close()

        Dim t As New calnevel.transall1
        t.Show()
        ' Cell 1 is the payee and cell 4 the tax column. FormattedValue turns a missing provision
        ' into an empty string, and the new-row line is skipped.
        Dim shown = t.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(x) Not x.IsNewRow) _
            .Select(Function(x) x.Cells(1).Value.ToString & "|" & x.Cells(4).FormattedValue.ToString).ToList()
        Assert.Contains("LIC|80C", shown)
        Assert.Contains("Shell|", shown)
        t.Close()
        ' Closing the transactions screen leaves the tax rule in place.
        Assert.Equal({"LIC|80C"}, rows("select payee,tax from tax1"))
    End Sub

    <Fact>
    Public Sub ViewTaxRules_ListsRulesAndDeletesOne()
        TestDb.Fresh()
        sql("insert into tax1(payee,tax) values('LIC','80C')")
        Dim f As New calnevel.taxr11
        f.Show()
        Assert.Equal("80C", f.DataGridView1.Rows(0).Cells(1).Value)
        ' Column 2 deletes the row that was clicked.
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 0))
        Assert.Empty(rows("select payee,tax from tax1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EssentialsRule_MarksTheVendorsTransactions()
        TestDb.Fresh()
        addtr1("Netflix", "9")
        addtr1("Grocer", "40")
        Dim f As New calnevel.essentials1
        f.Show()
        f.ComboBox1.Text = "Netflix"
        ' Index 1 of the combo is the non-essential choice.
        f.ComboBox2.SelectedIndex = 1
        f.addrule1(f.ComboBox1.Text, f.ComboBox2.Text)
        Assert.Equal({"Netflix|Non Essential"}, rows("select payee,category from essentials1"))
        ' Only the ruled vendor's tr1 row is marked. The other stays null and reads as empty.
        Assert.Equal({"Grocer|", "Netflix|Non Essential"}, rows("select payee,essentials1 from tr1 order by payee"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ViewEssentialsRules_ListsRulesAndDeletesOne()
        TestDb.Fresh()
        sql("insert into essentials1(payee,category) values('Netflix','Non Essential')")
        Dim f As New calnevel.ves1
        f.Show()
        Assert.Equal("Non Essential", f.DataGridView1.Rows(0).Cells(1).Value)
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 0))
        Assert.Empty(rows("select payee,category from essentials1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AddVendorRenamingRule_SavesTheRule()
        TestDb.Fresh()
        addtr1("AMZ Mktp 123", "20")
        Dim f As New calnevel.prules11
        f.Show()
        ' The renaming form lists the payees in tr1 so that a rule can start from one of them.
        Assert.Contains("AMZ Mktp 123", f.ComboBox1.Items.Cast(Of String)())
        ' addrule1 takes the text to look for and the name to give.
        f.addrule1("AMZ", "Amazon")
        Assert.Equal({"AMZ|Amazon"}, rows("select payee,renameto from tblprules1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ViewVendorRenamingRules_EditsAndDeletesRules()
        TestDb.Fresh()
        sql("insert into tblprules1(payee,renameto) values('AMZ','Amazon')")
        sql("insert into tblprules1(payee,renameto) values('SBUX','Starbucks')")
        Dim f As New calnevel.prules1
        f.Show()
        ' The first rule is edited in the data set and saved with Button1 before the second rule
        ' is deleted through delete column 3.
        f.DataSet1.tblprules1.Rows(0)("renameto") = "Amazon.com"
        f.Button1.PerformClick()
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(3, 1))
        Assert.Equal({"AMZ|Amazon.com"}, rows("select payee,renameto from tblprules1"))
        ' Delete on the blank new-row line deletes nothing.
        raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(3, f.DataGridView1.Rows.Count - 1))
        Assert.Equal({"AMZ|Amazon.com"}, rows("select payee,renameto from tblprules1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RunVendorRenamingRules_RenamesMatchingVendors()
        TestDb.Fresh()
        addtr1("AMZ Mktp 123", "20")
        addtr1("Shell", "30")
        ' The rule text is lower case and shorter than the payee. The test expects matching by
        ' contained text regardless of case, with the whole payee replaced.
        sql("insert into tblprules1(payee,renameto) values('amz','Amazon')")
        Dim f As New calnevel.prules12
        ' Showing the form runs the rules, and the label reports the result.
        f.Show()
        Assert.StartsWith("All vendors were renamed", f.Label1.Text)
        Assert.Equal({"Amazon|20", "Shell|30"}, rows("select payee,amount from tr1 order by payee"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ResetCategories_RestoresTheTwentyDefaultsAndTheDefaultRules()
        TestDb.Fresh()
        sql("insert into category1(category,budget) values('Pets','300')")
        sql("delete from category1 where category='Gift'")
        sql("update category1 set budget='50' where category='Travel'")
        Dim f As New calnevel.setupf1
        f.Show()
        ' reset1 removes the added category, restores the deleted one and sets every budget back
        ' to 1200.
        f.reset1()
        Dim cats = rows("select category,budget from category1")
        Assert.Equal(20, cats.Count)
        ' The defaults come back in a fixed order, with Dining Out first and Payment twentieth.
        Assert.Equal("Dining Out|1200", cats(0))
        Assert.Contains("Gift|1200", cats)
        Assert.Contains("Travel|1200", cats)
        Assert.Equal("Payment|1200", cats(19))
        ' The default contains-rules are reinstalled along with the categories.
        Assert.Contains("AMAZON|Shopping", rows("select payee,category from trules1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ResetRules_ReplacesTheContainsRulesWithTheDefaults()
        TestDb.Fresh()
        sql("insert into trules1(payee,category) values('MY GYM','Healthcare')")
        Dim c As New calnevel.defaultrules1
        ' Installing twice must not duplicate rows, and the user's own contains-rule is replaced
        ' rather than kept.
        c.install1()
        c.install1()
        Dim r = rows("select payee,category from trules1 order by id")
        Assert.DoesNotContain("MY GYM|Healthcare", r)
        Assert.Equal(r.Distinct().Count(), r.Count)
        Assert.Equal("RESTAURANT|Dining Out", r(0))
    End Sub

    <Fact>
    Public Sub TemporaryRules_ShowsTheContainsRules()
        TestDb.Fresh()
        sql("insert into trules1(payee,category) values('AMAZON','Shopping')")
        Dim f As New calnevel.trules1
        f.Show()
        Assert.Equal("AMAZON", f.DataGridView1.Rows(0).Cells(0).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub EmptyRuleField_GivesTheMessageAndSavesNothing()
        TestDb.Fresh()
        addtr1("Shell", "30")
        ' Each form's addrule1 checks both fields and returns a message instead of saving. For the
        ' tax rule, a lone space counts as empty.
        Assert.Equal("Please select a vendor and a category.", New calnevel.rulesall1().addrule1("Shell", ""))
        Assert.Equal("Please select a vendor and a tax provision.", New calnevel.taxr1().addrule1(" ", "80C"))
        Assert.Equal("Please select a vendor and Essential or Non Essential.", New calnevel.essentials1().addrule1("", "Essential"))
        Assert.Equal("All fields are required.", New calnevel.prules11().addrule1("Shell", ""))
        For Each t As String In {"rules1", "tax1", "essentials1", "tblprules1"}
            ' payee is selected twice because rows reads two columns.
            Assert.Empty(rows("select payee,payee from " & t))
        Next
        ' The transaction keeps its category.
        Assert.Equal({"Shell|Misc"}, rows("select payee,category from tr1"))
    End Sub

    <Fact>
    Public Sub ImportRules_MatchExactPayeesAndContainedTexts()
        TestDb.Fresh()
        sql("insert into rules1(payee,category) values('Starbucks','Dining Out')")
        sql("insert into trules1(payee,category) values('amazon','Shopping')")
        sql("insert into tax1(payee,tax) values(' LIC ','80C')")
        stage("STARBUCKS", "1")
        stage("Starbucks 42", "2")
        stage("AMAZON MKTP", "3")
        stage("LIC", "4")
        Dim ir As New calnevel.importrules1
        ' updateall applies the rules to every temptr12 row and writes the rows into tr1. Rows
        ' that match no category rule get Misc.
        ir.updateall()
        ' The exact rule matches the upper-case staged payee regardless of case, but not the payee
        ' with a number after it. The lower-case contains-rule matches inside the longer payee.
        ' The tax rule's padding spaces are ignored, and its provision lands in description.
        Assert.Equal({"AMAZON MKTP|Shopping", "LIC|Misc", "STARBUCKS|Dining Out", "Starbucks 42|Misc"},
                     rows("select payee,category from tr1 order by payee"))
        Assert.Equal({"LIC|80C"}, rows("select payee,description from tr1 where description<>''"))
    End Sub

    <Fact>
    Public Sub ImportRules_ARowThatCannotBeImportedKeepsTheExistingEntryAndIsShown()
        TestDb.Fresh()
        sql("insert into tr1(payee,accounts1,date,amount,credit1,category,fitid) values('Shell','Cash','3/5/2024','10','0','Fuel','7')")
        ' The same transaction staged again without its fitid.
        sql("insert into temptr12(payee,date1,amount,credit1,accounts) values('Shell','3/5/2024','10','0','Cash')")
        Dim ir As New calnevel.importrules1
        ' The staged copy has no fitid, so it cannot replace the stored row. updateall reports it
        ' in exactly one message box and leaves the stored category as it was.
        Assert.Single(answered(Sub() ir.updateall()))
        Assert.Equal({"Shell|Fuel"}, rows("select payee,category from tr1"))
    End Sub

    <Fact>
    Public Sub ImportRules_ReplaceAnEntryUnderADayFirstLocale()
        TestDb.Fresh()
        addtr1("Shell", "10.5")
        sql("insert into temptr12(payee,date1,amount,credit1,accounts,fitid) values('Shell','3/5/2024','10.5','0','Cash','1')")
        ' Under de-DE, dates are read day first and decimals use a comma. The test expects
        ' updateall still to read 3/5/2024 as the same month-first date and 10.5 as ten and a
        ' half, so the staged row replaces the addtr1 row.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim ir As New calnevel.importrules1
            ir.updateall()
        Finally
            ' The culture goes back to en-US even if updateall throws, because rows formats the
            ' date as text under the current culture.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        End Try
        ' One row remains, because the staged transaction replaced the matching one.
        Assert.Equal({"3/5/2024 12:00:00 AM|10.5"}, rows("select date,amount from tr1"))
    End Sub

    <Fact>
    Public Sub ImportRules_FirstContainsRuleWinsAndExactRuleOverridesIt()
        TestDb.Fresh()
        sql("insert into trules1(payee,category) values('AMAZON','Shopping')")
        sql("insert into trules1(payee,category) values('AMAZON PRIME','Entertainment')")
        sql("insert into trules1(payee,category) values('PRIME','Bills')")
        sql("insert into rules1(payee,category) values('Amazon Prime Video','Entertainment')")
        stage("AMAZON PRIME 42", "1")
        stage("Amazon Prime Video", "2")
        stage("PRIME GYM", "3")
        Dim ir As New calnevel.importrules1
        ' The first staged payee contains all three texts and gets the category of the first
        ' contains-rule inserted. The second has an exact rule, which wins over the
        ' contains-rules. The third contains only the last text.
        ir.updateall()
        Assert.Equal({"AMAZON PRIME 42|Shopping", "Amazon Prime Video|Entertainment", "PRIME GYM|Bills"},
                     rows("select payee,category from tr1 order by payee"))
    End Sub
End Class
