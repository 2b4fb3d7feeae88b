''' <summary>
''' Planning and reports. The fixture is two months of transactions (March and April 2024) in three
''' spending categories plus a salary credit, with one row on each side of the period; every
''' expected figure below is worked out by hand from these rows.
''' </summary>
Public Class ReportsTests

    ''' <summary>
    ''' Builds the shared report data after TestDb.Fresh: a starting Cash balance of 500, one tax
    ''' provision, two essentials rules and nine tr1 rows with dates written as month/day/year text.
    ''' In the March–April period the expenses are Grocery 100 + 150 = 250, Dining Out 40 + 60 = 100
    ''' and Utilities 60 + 70 = 130, which is 480 in all, against one credit of 2000. The 999 and
    ''' 888 rows lie one day outside the period, so any leak shows plainly in those totals.
    ''' </summary>
    Private Shared Sub Fixture()
        TestDb.Fresh()
        Dim c As New calnevel.database1
        c.insertdata1("insert into tbalances1(name1,balance,date1) values('Cash',500,'1/1/2024')")
        ' The tax analysis shows this short text as its Description. The two utility rows below
        ' carry the provision name in their description.
        c.insertdata1("insert into tax(taxp1,short1) values('Section 80C','Deductions')")
        ' Only the café vendor is non-essential, so its 100 in the period makes up the whole of
        ' the potential savings.
        c.insertdata1("insert into essentials1(payee,category) values('Cafe','Non Essential')")
        c.insertdata1("insert into essentials1(payee,category) values('Grocer','Essential')")
        Dim rows() As String = {
            "'Grocer','2/29/2024',999,0,'Grocery',''",
            "'Grocer','3/3/2024',100,0,'Grocery',''",
            "'Cafe','3/15/2024',40,0,'Dining Out',''",
            "'Power Co','3/31/2024 3:00:00 PM',60,0,'Utilities','Section 80C'",
            "'Grocer','4/2/2024',150,0,'Grocery',''",
            "'Cafe','4/20/2024',60,0,'Dining Out',''",
            "'Employer','4/25/2024',0,2000,'Income',''",
            "'Power Co','4/30/2024',70,0,'Utilities','Section 80C'",
            "'Grocer','5/1/2024',888,0,'Grocery',''"}
        For Each r As String In rows
            ' Each string is the values list for one row, in the column order named here.
            c.insertdata1("insert into tr1(payee,date,amount,credit1,category,description) values(" & r & ")")
        Next
    End Sub

    ''' <summary>Salary 1000 on 31 Jan, 29 Feb and 31 Mar 2024 and a 300 vacation on 15 Jun 2024.</summary>
    Private Shared Sub Plan()
        ' Plans for a single family member, who is entry 0 of the lifep1 member combo in the tests
        ' that follow.
        Dim c As New calnevel.database1
        c.insertdata1("insert into tblfam1(name,relationship,bdate1) values('Ann','Self','1/1/1980')")
        Dim s As New calnevel.insertsalaryall1
        s.Show()
        s.TextBox1.Text = "Employer"
        s.TextBox2.Text = "1000"
        s.DateTimePicker1.Value = New Date(2024, 1, 31)
        s.DateTimePicker2.Value = New Date(2024, 3, 31)
        ' check1 returns an empty string when the form's input passes. insert1 returns how many
        ' tr11 rows it wrote, one for each month from the first salary date to the last.
        Assert.Equal("", s.check1())
        Assert.Equal(3, s.insert1())
        s.Close()
        Dim f As New calnevel.financial1
        f.Show()
        f.TextBox1.Text = "Vacation"
        ' The 300 is planned spending. In the savings test below it comes off the 3000 of planned
        ' salary.
        f.ComboBox1.SelectedValue = "Travel"
        f.DateTimePicker1.Value = New Date(2024, 6, 15)
        f.TextBox2.Text = "300"
        Assert.Equal("", f.check1())
        Assert.Equal(1, f.insert1())
        f.Close()
    End Sub

    ''' <summary>
    ''' Report forms bind a DataTable to their grid, so the rows can be read without going through
    ''' grid cells.
    ''' </summary>
    Private Shared Function Rows(ByVal g As DataGridView) As DataTable
        Return CType(g.DataSource, DataTable)
    End Function

    Private Shared Function Find(ByVal t As DataTable, ByVal key As String) As DataRow
        ' Single throws when no row, or more than one row, has the key in the first column. Every
        ' lookup therefore also checks that the report groups the key into exactly one row.
        Return t.Rows.Cast(Of DataRow)().Single(Function(r) r(0).ToString = key)
    End Function

    <Fact>
    Public Sub FutureTransactionRecursMonthlyIntoThePlan()
        TestDb.Fresh()
        Dim f As New calnevel.financial1
        f.Show()
        f.TextBox1.Text = "School fees"
        f.ComboBox1.SelectedValue = "Bills"
        f.TextBox2.Text = "250.50"
        f.DateTimePicker1.Value = New Date(2024, 1, 31)
        f.CheckBox1.Checked = True
        f.DateTimePicker2.Value = New Date(2024, 4, 15)
        Assert.Equal("", f.check1())
        ' 31 Jan, 29 Feb (clamped), 31 Mar; 30 Apr is after the end date.
        Assert.Equal(3, f.insert1())
        f.Close()
        Dim t As DataTable = New calnevel.reportsql1().gettable1("select payee, category, date, amount, credit1 from tr11 order by date")
        Assert.Equal(3, t.Rows.Count)
        Assert.Equal(New Date(2024, 2, 29), t.Rows(1)("date"))
        Assert.Equal("Bills", t.Rows(2)("category"))
        ' The amount is stored as a number, so the 250.50 typed in the box comes back as 250.5,
        ' and the credit is left at zero.
        Assert.Equal(250.5, CDbl(t.Rows(2)("amount")))
        Assert.Equal(0.0, CDbl(t.Rows(2)("credit1")))
    End Sub

    <Fact>
    Public Sub FutureTransactionRefusesBadAmountsAndBackwardPeriods()
        TestDb.Fresh()
        Dim f As New calnevel.financial1
        f.Show()
        f.TextBox1.Text = "Car"
        f.TextBox2.Text = "12a"
        Assert.Equal("Expense and Credit must be numerical", f.check1())
        f.TextBox2.Text = ""
        Assert.Equal("Please enter expense or credit. Enter 0 if no expense or credit", f.check1())
        f.TextBox2.Text = "10"
        ' Once the recurrence box is ticked, the end date is checked against the start date, and a
        ' day earlier is refused.
        f.CheckBox1.Checked = True
        f.DateTimePicker1.Value = New Date(2024, 5, 1)
        f.DateTimePicker2.Value = New Date(2024, 4, 30)
        Assert.Equal("The end date must not be before the start date.", f.check1())
        ' The same day as the start is a valid one-row period.
        f.DateTimePicker2.Value = New Date(2024, 5, 1)
        Assert.Equal("", f.check1())
        f.Close()
    End Sub

    <Fact>
    Public Sub SalaryIsAFamilyPlanThatLifep1CanDelete()
        TestDb.Fresh()
        Plan()
        ' The link column holds the member's name, a hyphen and the purpose. That key is how the
        ' salary rows are found here and how lifep1 deletes them.
        Dim t As DataTable = New calnevel.reportsql1().gettable1("select date, credit1, category, link from tr11 where link like '%Salary' order by date")
        Assert.Equal(3, t.Rows.Count)
        Assert.Equal(New Date(2024, 2, 29), t.Rows(1)("date"))
        Assert.Equal(1000.0, CDbl(t.Rows(1)("credit1")))
        Assert.Equal("Income", t.Rows(1)("category"))
        Assert.Equal("Ann-Salary", t.Rows(1)("link"))

        ' lifep1 builds the same member-purpose key from its combos, so its delete removes them.
        Dim l As New calnevel.lifep1
        l.Show()
        l.ComboBox1.SelectedIndex = 0
        l.ComboBox2.SelectedItem = "Salary"
        l.deletetransall1()
        l.Close()
        ' The three salary rows are gone, and only the vacation row written by Plan remains.
        Assert.Equal(1, New calnevel.reportsql1().gettable1("select * from tr11").Rows.Count)
    End Sub

    <Fact>
    Public Sub FamilyPlanRowsCarryTheMemberName()
        TestDb.Fresh()
        Plan()
        Dim l As New calnevel.lifep1
        l.Show()
        l.ComboBox1.SelectedIndex = 0
        l.ComboBox2.SelectedItem = "Vacation"
        l.TextBox1.Text = "Trip"
        l.TextBox2.Text = "700"
        l.DateTimePicker1.Value = New Date(2024, 8, 1)
        ' insert1 writes one tr11 row whose link joins the chosen member and purpose, the same way
        ' the salary rows do.
        l.insert1()
        l.Close()
        Dim t As DataTable = New calnevel.reportsql1().gettable1("select amount, link from tr11 where payee='Trip'")
        Assert.Equal("Ann-Vacation", t.Rows(0)("link"))
        Assert.Equal(700.0, CDbl(t.Rows(0)("amount")))
    End Sub

    <Fact>
    Public Sub FutureTransactionsViewListsEditsAndDeletesThePlan()
        TestDb.Fresh()
        Plan()
        Dim v As New calnevel.transall11
        v.Show()
        ' Plan wrote four tr11 rows, and the grid lists them by date, so the three salary rows
        ' come first and the vacation row last.
        Assert.Equal(4, v.DataGridView1.Rows.Count)
        Assert.Equal("Employer", v.DataGridView1.Rows(0).Cells(1).Value)
        Assert.Equal("Vacation", v.DataGridView1.Rows(3).Cells(1).Value)
        ' Cell 5 holds the amount and cell 0 the row id that deletecol1 takes. update1 saves the
        ' edited amount before the delete and the refill.
        v.DataGridView1.Rows(3).Cells(5).Value = 450.0
        v.update1()
        v.deletecol1(CLng(v.DataGridView1.Rows(0).Cells(0).Value))
        v.fill1()
        Assert.Equal(3, v.DataGridView1.Rows.Count)
        v.Close()
        Dim t As DataTable = New calnevel.reportsql1().gettable1("select payee, amount from tr11 order by date")
        Assert.Equal(3, t.Rows.Count)
        ' The vacation row is still last by date and keeps the edited 450.
        Assert.Equal(450.0, CDbl(t.Rows(2)("amount")))
    End Sub

    <Fact>
    Public Sub SpendingAnalyzerTotalsByCategoryAndVendor()
        Fixture()
        Dim r As New calnevel.report1
        r.Show()
        ' load1 takes the first and last day of the period. RadioButton2 below switches the
        ' grouping from category to vendor.
        r.load1(New Date(2024, 3, 1), New Date(2024, 4, 30))
        Dim t As DataTable = Rows(r.DataGridView1)
        Assert.Equal("Grocery", t.Rows(0)(0))
        Assert.Equal(250.0, Find(t, "Grocery")("Expense"))
        ' Grocery's share of the expense is 250 / 480 = 52.083 %, rounded to two places.
        Assert.Equal(52.08, Find(t, "Grocery")("% Expense"))
        Assert.Equal(130.0, Find(t, "Utilities")("Expense"))
        Assert.Equal(2000.0, Find(t, "Income")("Credit"))
        Assert.Equal(480.0, r.texpense1)
        ' Net is credit minus expense: 2000 − 480 = 1520. The figures are written without
        ' decimals.
        Assert.Equal("Total Expense: 480    Total Credit: 2000    Net: 1520", r.Label3.Text)
        r.RadioButton2.Checked = True
        r.load1(New Date(2024, 3, 1), New Date(2024, 4, 30))
        Assert.Equal(100.0, Find(Rows(r.DataGridView1), "Cafe")("Expense"))
        ' Both café rows, 40 and 60, fall in the period, giving 100 over 2 transactions.
        Assert.Equal(2, Find(Rows(r.DataGridView1), "Cafe")("Transactions"))
        r.Close()
    End Sub

    <Fact>
    Public Sub PeriodTakesTheWholeEndDayAndNothingOutside()
        Fixture()
        Dim r As New calnevel.report1
        r.Show()
        ' 31 Mar 3 PM counts; 29 Feb and 2 Apr do not.
        r.load1(New Date(2024, 3, 1), New Date(2024, 3, 31))
        ' March alone holds 100 + 40 + 60 = 200, with the afternoon row on the last day included.
        Assert.Equal(200.0, r.texpense1)
        ' A one-day period.
        r.load1(New Date(2024, 3, 31), New Date(2024, 3, 31))
        Assert.Equal(60.0, r.texpense1)
        r.Close()
    End Sub

    <Fact>
    Public Sub BudgetsCompareMonthlyBudgetTimesMonthsWithSpending()
        Fixture()
        Dim b As New calnevel.budgetr1
        b.Show()
        b.load1(New Date(2024, 3, 1), New Date(2024, 4, 30))
        Dim g As DataRow = Find(Rows(b.DataGridView1), "Grocery")
        ' Each category's monthly budget is multiplied by the months of the period from months1:
        ' 1200 × 2 = 2400. That leaves 2400 − 250 = 2150 remaining, and 250 / 2400 = 10.42 % used.
        Assert.Equal(1200.0, g("Budget per Month"))
        Assert.Equal(2400.0, g("Budget for Period"))
        Assert.Equal(250.0, g("Actual Expense"))
        Assert.Equal(2150.0, g("Remaining"))
        Assert.Equal(10.42, g("% Used"))
        ' 20 default categories at 1200 a month for 2 months.
        Assert.Equal(48000.0, b.tbudget1)
        Assert.Equal(480.0, b.texpense1)
        b.Close()
    End Sub

    <Fact>
    Public Sub BudgetMonthsCountPartMonthsByTheirDays()
        Dim b As New calnevel.budgetr1
        ' months1 counts a whole month as 1 and a part month as its days over that month's length.
        ' The third case is 17 of March's 31 days plus 14 of April's 30, and a single leap day is
        ' 1 / 29. The comparisons hold to six decimal places.
        Assert.Equal(2.0, b.months1(New Date(2024, 3, 1), New Date(2024, 4, 30)), 6)
        Assert.Equal(15 / 31, b.months1(New Date(2024, 1, 1), New Date(2024, 1, 15)), 6)
        Assert.Equal(17 / 31 + 14 / 30, b.months1(New Date(2024, 3, 15), New Date(2024, 4, 14)), 6)
        Assert.Equal(1 / 29, b.months1(New Date(2024, 2, 29), New Date(2024, 2, 29)), 6)
    End Sub

    <Fact>
    Public Sub TaxAnalysisTotalsByProvision()
        Fixture()
        Dim x As New calnevel.taxrall1
        x.Show()
        x.load1(New Date(2024, 3, 1), New Date(2024, 4, 30))
        Dim t As DataTable = Rows(x.DataGridView1)
        ' Only the two utility rows carry a provision, so the single row totals 60 + 70 = 130.
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Deductions", t.Rows(0)("Description"))
        Assert.Equal(130.0, t.Rows(0)("Expense"))
        Assert.Equal(2, t.Rows(0)("Transactions"))
        x.Close()
    End Sub

    <Fact>
    Public Sub PotentialSavingsAreTheNonEssentialSpending()
        Fixture()
        Dim p As New calnevel.potentials1
        p.Show()
        p.load1(New Date(2024, 3, 1), New Date(2024, 4, 30))
        Assert.Equal(1, Rows(p.DataGridView1).Rows.Count)
        Assert.Equal(100.0, p.tnonessential1)
        ' 100 / 480 = 20.83 %, with the whole-number figures written without decimals.
        Assert.Equal("My Potential Savings: 100 (20.83% of the total expense of 480)", p.Label3.Text)
        p.Close()
    End Sub

    <Fact>
    Public Sub ProjectedSavingsAddTheRestOfThePlanToActualSavings()
        Fixture()
        Plan()
        Dim p As New calnevel.projsavings1
        p.Show()
        p.calc1(New Date(2024, 1, 1), New Date(2024, 12, 31), New Date(2024, 4, 30))
        ' Plan credits three salaries of 1000 and plans 300 of spending, so the goal over the year
        ' is 3000 − 300 = 2700. All three salaries fall before the as-of date, so 3000 is planned
        ' to date.
        Assert.Equal(2700.0, p.goal1)
        Assert.Equal(3000.0, p.plannedtodate1)
        ' 2000 credit - (999 + 480) expense from 1 Jan to 30 Apr.
        Assert.Equal(521.0, p.actualtodate1, 6)
        ' The projection adds what remains of the plan, 2700 − 3000 = −300, to the actual 521,
        ' giving 221. That is 2700 − 221 = 2479 short of the goal.
        Assert.Equal(221.0, p.projected1, 6)
        Assert.Equal("You are 2479 short of your saving goal.", p.Label3.Text)
        ' Before the goal starts nothing is actual yet, so the projection is the plan.
        p.calc1(New Date(2024, 1, 1), New Date(2024, 12, 31), New Date(2023, 6, 1))
        Assert.Equal(2700.0, p.projected1, 6)
        Assert.Equal("You are on track to achieve your saving goal.", p.Label3.Text)
        p.Close()
    End Sub

    <Fact>
    Public Sub ReviewMyPlanRunsTheBalanceMonthByMonth()
        Fixture()
        Plan()
        Dim f As New calnevel.financial1
        f.Show()
        f.TextBox1.Text = "Car"
        f.DateTimePicker1.Value = New Date(2024, 5, 10)
        f.TextBox2.Text = "5000"
        f.insert1()
        f.Close()
        Dim v As New calnevel.feasibility1
        v.Show()
        ' The expected balances follow from the 500 starting balance and the planned tr11 rows
        ' alone. Three salaries bring the balance to 3500 by March, the 5000 car plan in May
        ' leaves −1500, and the 300 vacation in June leaves −1800.
        v.load1(New Date(2024, 1, 1), New Date(2024, 6, 30))
        Dim t As DataTable = Rows(v.DataGridView1)
        Assert.Equal(6, t.Rows.Count)
        Assert.Equal(3500.0, Find(t, "03/2024")("Balance"))
        Assert.Equal("Short by 1500", Find(t, "05/2024")("Status"))
        Assert.Equal(-1800.0, Find(t, "06/2024")("Balance"))
        ' The label names the first month below zero and the size of the lowest balance reached.
        Assert.Equal("Starting balance 500. Your plan is not feasible: the balance falls below 0 in 05/2024 and needs 1800 more.", v.Label3.Text)
        v.Close()
    End Sub

    <Fact>
    Public Sub EstimatedVsActualsComparesPlanWithSpending()
        Fixture()
        Plan()
        Dim p As New calnevel.proj1
        p.Show()
        p.DateTimePicker1.Value = New Date(2024, 1, 1)
        p.DateTimePicker2.Value = New Date(2024, 4, 30)
        ' estcat groups by the column it is given. The estimate counts the three planned salaries
        ' (3000) against the 2000 actually credited in the period.
        p.estcat("category")
        Dim t As DataTable = Rows(p.DataGridView1)
        Dim income As DataRow = Find(t, "Income")
        Assert.Equal(3000.0, CDbl(income("Estimated Credit")))
        Assert.Equal(2000.0, CDbl(income("Actual Credit")))
        p.Close()
    End Sub
End Class
