Imports System.Reflection
Imports calnevel

''' <summary>
''' Expense reports, capital assets, bills and the buddy split: each screen driven as a user would
''' (values set, then its own handler called), checked in the working database.
''' </summary>
Public Class BuddyTests

    ''' <summary>Calls a form's private event handler, as the control's event would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String, ByVal e As EventArgs)
        ' Looks up the handler by name among the form's non-public instance methods and invokes it
        ' with the form itself as sender; a misspelled name makes GetMethod return Nothing and the
        ' Invoke call fail.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, e})
    End Sub

    ''' <summary>Runs act and closes every message box it shows; gives back their texts.</summary>
    Private Shared Function Messages(ByVal act As Action) As List(Of String)
        ' Texts are collected in the order the boxes are found, so a test can compare the exact
        ' sequence of messages.
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, so it still fires while act is blocked
        ' inside a modal message box's own message loop; every 50 ms it sweeps the open forms.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list first because closing one
                               ' changes Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   ' Only the program's message form carries a private msgbox_text
                                   ' field, so every other open form (the screen under test) is
                                   ' left alone.
                                   Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If fld IsNot Nothing Then
                                       seen.Add(CStr(fld.GetValue(f)))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        ' The timer must run before act, since act does not return until each box it raises has
        ' been closed.
        t.Start()
        Try
            act()
        Finally
            ' Stopping in Finally keeps a failed act from leaving a live timer that would close
            ' message boxes in later tests.
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>What the program does after login: creating the reminder shows it.</summary>
    Private Shared Sub Remind()
        ' Only the constructor runs; the variable is never used because building the form is what
        ' shows the reminder.
        Dim c As New checkbillsall1
    End Sub

    Private Shared Sub Sql(ByVal text As String)
        ' Each statement goes through a new database1 instance, the same path the program uses to
        ' write.
        Call New database1().insertdata1(text)
    End Sub

    Private Shared Function Query(ByVal text As String) As DataTable
        ' Queries are read back through the program's own grid loader into a throwaway grid, and
        ' the bound DataSource is taken as the result table.
        Dim g As New DataGridView
        Call New database1().loaddgview1(g, text)
        Return CType(g.DataSource, DataTable)
    End Function

    Private Shared Sub SeedRegister()
        ' The register holds two expenses (90 and 60) and one credit (30). Later tests link rows
        ' by ids 1, 2 and 3, counting on these rows taking those ids in this order on a fresh
        ' database.
        Sql("insert into tr1(payee,category,accounts1,date,amount,credit1) values('Hotel','Travel','Cash','3/1/2024',90,0)")
        Sql("insert into tr1(payee,category,accounts1,date,amount,credit1) values('Taxi','Travel','Cash','3/2/2024',60,0)")
        Sql("insert into tr1(payee,category,accounts1,date,amount,credit1) values('Refund','Travel','Cash','3/3/2024',0,30)")
    End Sub

    Private Shared Sub Tick(ByVal grid As DataGridView, ByVal vendor As String)
        For Each r As DataGridViewRow In grid.Rows
            ' Every row whose Vendor cell matches is ticked through its first column, the checkbox
            ' the forms read when linking.
            If CStr(r.Cells("Vendor").Value) = vendor Then r.Cells(0).Value = True
        Next
    End Sub

    <Fact>
    Public Sub NewExpenseReportIsSaved()
        ' Each test starts from an empty working database, so counts and ids are predictable.
        TestDb.Fresh()
        Dim f As New expense1
        f.Show()
        ' The first column is left as Nothing, and the other three values fill name, description
        ' and date in the grid's bound table.
        f.DataSet1.tbletr1.Rows.Add(Nothing, "Trip", "Goa trip", New Date(2024, 3, 10))
        f.Button1.PerformClick()
        f.Close()
        ' The row is read back through a separate query, so this checks what reached the database,
        ' not what the form still holds.
        Dim t As DataTable = Query("select name1, description, date from tbletr1")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Trip", t.Rows(0)(0))
        Assert.Equal(New Date(2024, 3, 10), t.Rows(0)(2))
    End Sub

    <Fact>
    Public Sub ImportLinksTheTickedTransactionsToTheReport()
        TestDb.Fresh()
        SeedRegister()
        Sql("insert into tbletr1(name1,description,date) values('Trip','Goa trip','3/10/2024')")
        Dim f As New importtr1
        f.Show()
        ' The report is chosen before ticking, because the import links the ticked rows to
        ' whichever report the combo box holds.
        f.ComboBox1.SelectedItem = "Trip"
        Tick(f.DataGridView1, "Hotel")
        Tick(f.DataGridView1, "Taxi")
        f.Button1.PerformClick()
        ' Linked transactions leave the list, so they can't be linked twice.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Close()
        ' The join proves the links point at register ids: Hotel and Taxi come back sorted, and
        ' Refund is not linked.
        Dim t As DataTable = Query("select tr1.payee from tblexrep1 join tr1 on tr1.id = tblexrep1.trid1 where etr1 = 'Trip' order by tr1.payee")
        Assert.Equal({"Hotel", "Taxi"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub ExpenseReportViewShowsItsTransactionsAndTotal()
        TestDb.Fresh()
        SeedRegister()
        Sql("insert into tbletr1(name1,description,date) values('Trip','Goa trip','3/10/2024')")
        Sql("insert into tbletr1(name1,description,date) values('Office','Lunch','3/11/2024')")
        ' Trip gets ids 1 and 2 (Hotel 90, Taxi 60), and Office gets id 3 (the Refund credit of
        ' 30).
        Sql("insert into tblexrep1(etr1,trid1) values('Trip',1)")
        Sql("insert into tblexrep1(etr1,trid1) values('Trip',2)")
        Sql("insert into tblexrep1(etr1,trid1) values('Office',3)")
        Dim f As New viewetr1
        f.Show()
        f.ComboBox1.SelectedItem = "Trip"
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' For Trip, expense 90 + 60 = 150 and credit 0, both shown to two decimals.
        Assert.Equal("Total Expense: 150.00    Total Credit: 0.00", f.Label2.Text)
        ' Choosing another report replaces the rows and the totals.
        f.ComboBox1.SelectedItem = "Office"
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ' For Office, the only linked row is the refund, so expense is 0.00 and credit is 30.00.
        Assert.Equal("Total Expense: 0.00    Total Credit: 30.00", f.Label2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MyCapitalAssetsSavesAnAsset()
        TestDb.Fresh()
        Dim f As New assets1
        f.Show()
        ' The first column is left Nothing, then name, description and type follow.
        f.DataSet1.tblassets1.Rows.Add(Nothing, "Car", "Hatchback", "Vehicle")
        f.Button1.PerformClick()
        f.Close()
        Assert.Equal("Vehicle", Query("select type1 from tblassets1 where name1 = 'Car'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub LinkTransactionsCopiesThePurchaseToTheAsset()
        TestDb.Fresh()
        SeedRegister()
        Sql("insert into tblassets1(name1,description,type1) values('Car','Hatchback','Vehicle')")
        Dim f As New assetstr1
        f.Show()
        ' Tick only the Hotel row (90 on 3/1/2024), then link it to Car.
        f.ComboBox1.SelectedItem = "Car"
        Tick(f.DataGridView1, "Hotel")
        f.Button1.PerformClick()
        f.Close()
        ' The asset table keeps its own copy of payee, date and amount rather than a register id,
        ' so these columns are checked directly.
        Dim t As DataTable = Query("select assetname1, payee, date, amount, credit1 from tblassetstr1")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal({"Car", "Hotel"}, {t.Rows(0)(0), t.Rows(0)(1)})
        Assert.Equal(New Date(2024, 3, 1), t.Rows(0)(2))
        Assert.Equal(90.0, CDbl(t.Rows(0)(3)))
    End Sub

    <Fact>
    Public Sub CapitalAssetReportTotalsEachAsset()
        TestDb.Fresh()
        Sql("insert into tblassets1(name1,description,type1) values('Car','Hatchback','Vehicle')")
        Sql("insert into tblassets1(name1,description,type1) values('House','Flat','Property')")
        ' Car has expenses 500 + 50 = 550 and a credit of 20; House has nothing linked.
        Sql("insert into tblassetstr1(assetname1,payee,date,amount,credit1) values('Car','Dealer','1/5/2024',500,0)")
        Sql("insert into tblassetstr1(assetname1,payee,date,amount,credit1) values('Car','Garage','2/5/2024',50,0)")
        Sql("insert into tblassetstr1(assetname1,payee,date,amount,credit1) values('Car','Insurer','2/9/2024',0,20)")
        Dim f As New capassetsr1
        f.Show()
        ' The summary is read from the grid's bound DataTable, so the values are unformatted,
        ' which is why ToString gives "550" and not "550.00".
        Dim sums As DataTable = CType(f.DataGridView1.DataSource, DataTable)
        Assert.Equal(2, sums.Rows.Count)
        Assert.Equal({"Car", "550", "20"}, {sums.Rows(0)("Asset"), sums.Rows(0)("Total Expense").ToString, sums.Rows(0)("Total Credit").ToString})
        ' An asset with nothing linked still shows, at zero.
        Assert.Equal({"House", "0", "0"}, {sums.Rows(1)("Asset"), sums.Rows(1)("Total Expense").ToString, sums.Rows(1)("Total Credit").ToString})
        ' The second grid lists the three linked Car transactions themselves.
        Assert.Equal(3, f.DataGridView2.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub MyBuddySavesAndDeletesBuddies()
        TestDb.Fresh()
        Dim f As New friendsall1
        f.Show()
        ' Rows are typed straight into the unbound grid; Button1 then saves them.
        f.DataGridView1.Rows.Add("Asha", "asha@example.org")
        f.DataGridView1.Rows.Add("Ravi", "")
        f.Button1.PerformClick()
        ' getfriends1 reads the saved names back in insertion order.
        Assert.Equal({"Asha", "Ravi"}, friendsall1.getfriends1().ToArray())
        ' A click in column 2 of row 0 deletes Asha, and the list afterwards proves the delete
        ' reached the database.
        Raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, 0))
        f.Close()
        Assert.Equal({"Ravi"}, friendsall1.getfriends1().ToArray())
    End Sub

    <Fact>
    Public Sub AddTransactionsAddsADirectBuddyRow()
        TestDb.Fresh()
        Sql("insert into friendsall1(name,email) values('Asha','')")
        Dim f As New friendstradd1
        f.Show()
        f.ComboBox1.SelectedItem = "Asha"
        ' The date is set so it can be checked on the saved row below.
        f.DateTimePicker1.Value = New Date(2024, 3, 4)
        f.TextBox1.Text = "25"
        f.Button1.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Close()
        ' A direct entry leaves description empty or null; coalesce turns both into "", the same
        ' value the view treats as a direct row.
        Dim t As DataTable = Query("select payee, date, amount, credit1, coalesce(description,'') from friendstr1")
        Assert.Equal(1, t.Rows.Count)
        ' The typed 25 lands in amount and credit1 is 0.
        Assert.Equal({"Asha", "25", "0", ""}, {t.Rows(0)(0), t.Rows(0)(2).ToString, t.Rows(0)(3).ToString, t.Rows(0)(4)})
        Assert.Equal(New Date(2024, 3, 4), t.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub ImportSplitsEachTransactionEquallyWithTheTickedBuddies()
        TestDb.Fresh()
        SeedRegister()
        Sql("insert into friendsall1(name,email) values('Asha','')")
        Sql("insert into friendsall1(name,email) values('Ravi','')")
        ' Zoe is saved but left unticked, so she must get no rows.
        Sql("insert into friendsall1(name,email) values('Zoe','')")
        Dim f As New friendsimporttr1
        f.Show()
        ' The first two checked items are Asha and Ravi, in the order they were inserted.
        f.CheckedListBox1.SetItemChecked(0, True)
        f.CheckedListBox1.SetItemChecked(1, True)
        Tick(f.DataGridView1, "Hotel")
        Tick(f.DataGridView1, "Refund")
        ' Two ticked transactions times two ticked buddies gives four rows. The buddy's name is
        ' stored in description and the vendor in payee.
        f.Button1.PerformClick()
        f.Close()
        ' Three people share: each buddy owes me a third of my expense, I owe each a third of the credit.
        Dim t As DataTable = Query("select description, payee, amount, credit1 from friendstr1 order by description, payee")
        Assert.Equal(4, t.Rows.Count)
        ' Hotel's 90 expense split three ways is 30, stored as credit1. Refund's 30 credit split
        ' three ways is 10, stored as amount.
        Assert.Equal({"Asha", "Hotel", "0", "30"}, {t.Rows(0)(0), t.Rows(0)(1), t.Rows(0)(2).ToString, t.Rows(0)(3).ToString})
        Assert.Equal({"Asha", "Refund", "10", "0"}, {t.Rows(1)(0), t.Rows(1)(1), t.Rows(1)(2).ToString, t.Rows(1)(3).ToString})
        Assert.Equal({"Ravi", "Ravi"}, {t.Rows(2)(0), t.Rows(3)(0)})
    End Sub

    <Fact>
    Public Sub ViewTransactionsShowsAddedAndImportedRowsAndDeletes()
        TestDb.Fresh()
        ' Rows with an empty or missing description are direct entries. A row whose description
        ' names a buddy came from an import.
        Sql("insert into friendstr1(payee,date,amount,credit1,description) values('Asha','3/1/2024',10,0,'')")
        Sql("insert into friendstr1(payee,date,amount,credit1) values('Ravi','3/1/2024',0,5)")
        Sql("insert into friendstr1(payee,date,amount,credit1,description) values('Hotel','3/2/2024',0,30,'Asha')")
        Dim f As New friendstrv1
        f.Show()
        ' The grid holds the two direct rows, Asha's with an empty description and Ravi's with
        ' none; the imported Hotel row sits in the second grid.
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Assert.Equal(1, f.DataGridView2.Rows.Count)
        ' The two grids must not cover each other.
        Assert.False(f.DataGridView1.Bounds.IntersectsWith(f.DataGridView2.Bounds))
        ' A click in column 6 of row 0 in the second grid deletes the imported row; the two direct
        ' rows remain.
        Raise(f, "DataGridView2_CellClick", New DataGridViewCellEventArgs(6, 0))
        f.Close()
        Assert.Equal(0, Query("select id from friendstr1 where description = 'Asha'").Rows.Count)
        Assert.Equal(2, Query("select id from friendstr1").Rows.Count)
    End Sub

    <Fact>
    Public Sub BuddyReportShowsEachBuddysBalance()
        TestDb.Fresh()
        SeedRegister()
        Dim b As New friendsall1
        b.Show()
        b.DataGridView1.Rows.Add("Asha", "")
        b.DataGridView1.Rows.Add("Ravi", "")
        b.Button1.PerformClick()
        b.Close()
        ' Two buddies share all three transactions with me...
        Dim i As New friendsimporttr1
        i.Show()
        ' Both saved buddies are ticked, so each transaction is split three ways.
        i.CheckedListBox1.SetItemChecked(0, True)
        i.CheckedListBox1.SetItemChecked(1, True)
        For Each v As String In {"Hotel", "Taxi", "Refund"}
            Tick(i.DataGridView1, v)
        Next
        ' Each buddy now has credit1 30 (Hotel) and 20 (Taxi), plus amount 10 (Refund).
        i.Button1.PerformClick()
        i.Close()
        ' ...and I owe Ravi 70 besides.
        Dim a As New friendstradd1
        a.Show()
        a.ComboBox1.SelectedItem = "Ravi"
        ' The date is left at the picker's default; only the amount matters to the report.
        a.TextBox1.Text = "70"
        a.Button1.PerformClick()
        a.Close()

        Dim f As New buddyr1
        f.Show()
        Dim t As DataTable = CType(f.DataGridView1.DataSource, DataTable)
        ' The bound value is -30, while the Balance column is formatted to two decimals. The cell
        ' is read before Close while the grid still exists.
        Assert.Equal("-30.00", f.DataGridView1.Rows(1).Cells("Balance").FormattedValue)
        f.Close()
        Assert.Equal(2, t.Rows.Count)
        ' Each owes me (90 + 60) / 3 = 50 and I owe each 30 / 3 = 10.
        Assert.Equal({"Asha", "10", "50", "40"}, {t.Rows(0)("Buddy"), t.Rows(0)("Amount I Owe").ToString, t.Rows(0)("Amount I Receive").ToString, t.Rows(0)("Balance").ToString})
        ' Ravi owes 10 + 70 = 80 against 50 received. Balance is received minus owed: 50 - 80 =
        ' -30, and for Asha 50 - 10 = 40.
        Assert.Equal({"Ravi", "80", "50", "-30"}, {t.Rows(1)("Buddy"), t.Rows(1)("Amount I Owe").ToString, t.Rows(1)("Amount I Receive").ToString, t.Rows(1)("Balance").ToString})
    End Sub

    <Fact>
    Public Sub OneTimeBillIsSaved()
        TestDb.Fresh()
        Dim f As New onetimebills1
        f.Show()
        ' The bill date is tomorrow, so it is in the future when saved.
        f.DataSet1.billesotf1.Rows.Add(Nothing, "Power Co", Date.Today.AddDays(1), 45.5)
        ' Exactly one confirmation appears, and no other message.
        Assert.Equal({"Bill details updated"}, Messages(Sub() f.Button1.PerformClick()).ToArray())
        f.Close()
        Assert.Equal(45.5, CDbl(Query("select amount from billesotf1 where payee = 'Power Co'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub OneTimeBillDeleteKeepsEditsNotYetUpdated()
        TestDb.Fresh()
        Sql("insert into billesotf1(payee,billdate,amount) values('Power Co','3/5/2024',45)")
        Sql("insert into billesotf1(payee,billdate,amount) values('Gym','3/6/2024',20)")
        Dim f As New onetimebills1
        f.Show()
        ' The edit is made only in the dataset and is not saved with Button1.
        f.DataSet1.billesotf1.Rows(0)("amount") = 99
        ' A click in column 4 of row 1 deletes the Gym bill; any boxes it raises are closed and
        ' their texts ignored.
        Messages(Sub() Raise(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(4, 1)))
        Assert.Equal(99.0, CDbl(f.DataSet1.billesotf1.Rows(0)("amount")))
        f.Close()
        ' The unsaved 99 survives both the delete and the close, in the dataset and then in the
        ' database.
        Assert.Equal(99.0, CDbl(Query("select amount from billesotf1 where payee = 'Power Co'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub OneTimeBillDateHeaderClickIsIgnored()
        TestDb.Fresh()
        Dim f As New onetimebills1
        f.Show()
        ' Closes the date dialog should one open.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub() If calnevel.My.MyProject.Forms.datetime1.Visible Then calnevel.My.MyProject.Forms.datetime1.Close()
        t.Start()
        Try
            ' Row index -1 is the column header. The test passes if the handler returns without
            ' throwing.
            Raise(f, "DataGridView1_CellMouseClick", New DataGridViewCellMouseEventArgs(2, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Finally
            t.Stop()
            t.Dispose()
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub RecurringBillIsSavedAndABadDayIsRefused()
        TestDb.Fresh()
        Dim f As New billsr1
        f.Show()
        ' Day 32 exceeds any month, so the save must be refused.
        f.DataSet1.billsr1.Rows.Add(Nothing, "Rent", 32)
        Assert.Equal({"Invalid day"}, Messages(Sub() f.Button1.PerformClick()).ToArray())
        ' The refusal writes nothing to the table.
        Assert.Equal(0, Query("select id from billsr1").Rows.Count)
        f.DataSet1.billsr1.Rows(0)("day") = 5
        Assert.Equal({"Bill details updated"}, Messages(Sub() f.Button1.PerformClick()).ToArray())
        f.Close()
        ' The value is converted so the check holds whatever integer type the day column reads
        ' back as.
        Assert.Equal(5L, Convert.ToInt64(Query("select day from billsr1 where payee = 'Rent'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ReminderCountsTheBillsDueInTheNextThreeDays()
        TestDb.Fresh()
        ' Dates use the same M/d/yyyy text as the other seeds. Only Power Co, two days out, falls
        ' in the window; yesterday's Late bill and Later, five days out, do not.
        Sql("insert into billesotf1(payee,billdate,amount) values('Power Co','" & Date.Today.AddDays(2).ToString("M/d/yyyy") & "',45)")
        Sql("insert into billesotf1(payee,billdate,amount) values('Late','" & Date.Today.AddDays(-1).ToString("M/d/yyyy") & "',45)")
        Sql("insert into billesotf1(payee,billdate,amount) values('Later','" & Date.Today.AddDays(5).ToString("M/d/yyyy") & "',45)")
        ' Rent's day-of-month is tomorrow's, so it is due. Gym's is ten days away, so it is not.
        Sql("insert into billsr1(payee,day) values('Rent'," & Date.Today.AddDays(1).Day & ")")
        Sql("insert into billsr1(payee,day) values('Gym'," & Date.Today.AddDays(10).Day & ")")
        Assert.Equal({"You have 1 one time bills and 1 recurring bills due for payment."}, Messages(Sub() Remind()).ToArray())
        ' Nothing due: no message at all.
        Sql("delete from billesotf1 where payee = 'Power Co'")
        Sql("delete from billsr1 where payee = 'Rent'")
        ' With nothing due the reminder shows no box at all, not one reporting zero bills.
        Assert.Empty(Messages(Sub() Remind()))
    End Sub

    <Fact>
    Public Sub EmptyNamesGetTheCodesOwnMessage()
        TestDb.Fresh()
        SeedRegister()
        Dim e As New expense1
        e.Show()
        ' An empty item name is refused with the form's own message.
        e.DataSet1.tbletr1.Rows.Add(Nothing, "", "No item", New Date(2024, 3, 10))
        Assert.Equal({"Please enter Item, Description and Date."}, Messages(Sub() e.Button1.PerformClick()).ToArray())
        ' (expense1 saves whatever the grid holds when it closes, as its comment says.)
        e.Close()
        Dim b As New friendsall1
        b.Show()
        ' A name of only spaces counts as empty.
        b.DataGridView1.Rows.Add("  ", "x@example.org")
        Assert.Equal({"Please enter the name of your buddy."}, Messages(Sub() b.Button1.PerformClick()).ToArray())
        b.Close()
        Dim a As New friendstradd1
        a.Show()
        ' An amount without a chosen buddy is refused.
        a.TextBox1.Text = "5"
        Assert.Equal({"Please select a buddy. Buddies are added in Buddy Split > My Buddy."}, Messages(Sub() a.Button1.PerformClick()).ToArray())
        a.Close()
        Dim i As New importtr1
        i.Show()
        Tick(i.DataGridView1, "Hotel")
        Assert.Equal({"Please select an expense report."}, Messages(Sub() i.Button1.PerformClick()).ToArray())
        i.Close()
        Dim s As New assetstr1
        s.Show()
        Tick(s.DataGridView1, "Hotel")
        Assert.Equal({"Please select an asset."}, Messages(Sub() s.Button1.PerformClick()).ToArray())
        s.Close()
        ' The total of zero shows that none of the refused actions wrote a row. tbletr1 is not
        ' counted, since the expense1 form closed above may have saved its row.
        Assert.Equal(0, Query("select * from friendsall1").Rows.Count + Query("select * from friendstr1").Rows.Count + Query("select * from tblexrep1").Rows.Count + Query("select * from tblassetstr1").Rows.Count)
    End Sub
End Class
