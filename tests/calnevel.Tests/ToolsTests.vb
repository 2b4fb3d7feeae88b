Imports System.IO
Imports System.Reflection

''' <summary>
''' Tools menu calculators and Transactions > Fixed Deposits and Investments. Expected figures are worked out by
''' hand from the formulas (EMI, compound growth, months to pay off) and the rows each test writes.
''' </summary>
Public Class ToolsTests

    ''' <summary>Closes every message box shown while it is alive and keeps the texts in order.</summary>
    Private Class Boxes
        Implements IDisposable
        ''' <summary>
        ''' Box texts in the order the timer found them. Tests compare the whole list, so one extra
        ''' or missing box fails the assertion.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread through whatever message loop is running,
        ''' including the one a modal message box runs. So it can close that box while the tested
        ''' method is still blocked in it. 50 ms keeps each wait short.
        ''' </summary>
        Private WithEvents t As New System.Windows.Forms.Timer With {.Interval = 50}

        ''' <summary>
        ''' The timer starts here, so the Boxes must be created in the Using before the call that
        ''' shows a box. A box shown earlier would block with nothing to close it.
        ''' </summary>
        Public Sub New()
            t.Start()
        End Sub

        Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
            ' ToList takes a snapshot, because Close removes the form from Application.OpenForms
            ' while the loop runs.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' Only visible message-box forms are taken, matched by the runtime type name
                ' because that type is not public. The forms under test stay open.
                If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                    ' The text is read by reflection from the box's non-public msgbox_text field.
                    Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    ' Closing the box returns control to the code that called MsgBox, which then
                    ' carries on.
                    f.Close()
                End If
            Next
        End Sub

        ''' <summary>
        ''' Once the timer stops, boxes shown later are no longer closed or recorded.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Builds month/day/year with no leading zeros on single-digit months and days. This matches
    ''' how the forms print dates under the en-US culture that TestDb.Fresh sets.
    ''' </summary>
    Private Shared Function Us(ByVal d As Date) As String
        Return d.Month & "/" & d.Day & "/" & d.Year
    End Function

    Private Shared Sub Sql(ByVal text As String, ByVal ParamArray values() As Object)
        Using con As New System.Data.SqlServerCe.SqlCeConnection
            con.ConnectionString = calnevel.My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New System.Data.SqlServerCe.SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = text
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes one planned row into tr11. The expense goes to amount and the credit to credit1, so
    ''' each call records a cost, an income or both.
    ''' </summary>
    Private Shared Sub Plan(ByVal d As Date, ByVal expense As Double, ByVal credit As Double)
        Sql("insert into tr11 (payee, date, amount, credit1) values ('plan', @p0, @p1, @p2)", d, expense, credit)
    End Sub

    ' ---- EMI Calculator -----------------------------------------------------------------------------------

    <Fact>
    Public Sub EmiCalculatorGivesTheMonthlyInstalment()
        ' The form is built without Show. calcemi1 reads the text boxes and writes the labels
        ' directly.
        Using f As New calnevel.emicalcall1
            ' 100000 at 12% for 12 months: i = 0.01, 1.01^12 = 1.126825, EMI = 1000 * 1.126825 / 0.126825.
            f.TextBox1.Text = "100000" : f.TextBox2.Text = "12" : f.TextBox3.Text = "12"
            f.calcemi1()
            Assert.Equal("Monthly EMI: 8,884.88", f.Label4.Text)
            ' 12 × 8,884.8788 = 106,618.55 in total, and interest is that total less the 100,000
            ' borrowed.
            Assert.Equal("Total payment: 106,618.55", f.Label5.Text)
            Assert.Equal("Total interest: 6,618.55", f.Label6.Text)
            ' 500000 at 9% for 60 months: i = 0.0075, 1.0075^60 = 1.565681.
            f.TextBox1.Text = "500000" : f.TextBox2.Text = "9" : f.TextBox3.Text = "60"
            f.calcemi1()
            Assert.Equal("Monthly EMI: 10,379.18", f.Label4.Text)
        End Using
    End Sub

    ''' <summary>
    ''' At 0% the EMI formula would divide by zero (i = 0), so the form must split the loan evenly:
    ''' 12000 / 12 = 1000.
    ''' </summary>
    <Fact>
    Public Sub EmiAtZeroRateSplitsTheLoanAndRefusesZeroMonthsOrText()
        Using f As New calnevel.emicalcall1, b As New Boxes
            f.TextBox1.Text = "12000" : f.TextBox2.Text = "0" : f.TextBox3.Text = "12"
            f.calcemi1()
            Assert.Equal("Monthly EMI: 1,000.00", f.Label4.Text)
            ' Zero months is refused with a box. The second refusal below comes from the text rate
            ' "twelve" together with the blank months.
            f.TextBox3.Text = "0"
            f.calcemi1()
            f.TextBox3.Text = "" : f.TextBox2.Text = "twelve"
            f.calcemi1()
            ' Exactly two boxes: one per refused call. The call with two bad fields still gives a
            ' single message.
            Assert.Equal({"Number of months must be at least 1.",
                          "Please enter loan amount, interest rate and number of months as numbers."}, b.Texts)
            ' Refused input leaves the last good result in the label.
            Assert.Equal("Monthly EMI: 1,000.00", f.Label4.Text)
        End Using
    End Sub

    ' ---- Debt Free Calculator > Amount and > Months -------------------------------------------------------

    <Fact>
    Public Sub DebtFreeAmountGivesThePaymentForTheChosenDate()
        ' debtfree1 takes the months from today to the chosen date, then applies the EMI formula
        ' over that count.
        Using f As New calnevel.debtfree1
            ' Twelve months from now: the EMI of the debt over 12 months.
            f.TextBox1.Text = "100000" : f.TextBox2.Text = "12" : f.DateTimePicker1.Value = Date.Now.Date.AddMonths(12)
            f.calcdebt1()
            ' Same loan, rate and 12 months as the EMI test, so the same 8,884.88 must come out.
            Assert.Equal("Pay every month: 8,884.88", f.Label4.Text)
            Assert.Equal("Number of months: 12", f.Label5.Text)
            ' 250000 at 10.5% over 36 months: i = 0.00875, 1.00875^36 = 1.368718.
            f.TextBox1.Text = "250000" : f.TextBox2.Text = "10.5" : f.DateTimePicker1.Value = Date.Now.Date.AddMonths(36)
            f.calcdebt1()
            Assert.Equal("Pay every month: 8,125.61", f.Label4.Text)
            ' 36 payments of 8,125.61 less the 250,000 borrowed leave about 42,522 of interest.
            Assert.Equal("Total interest: 42,521.99", f.Label6.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DebtFreeAmountAtZeroRateDividesAndRefusesThisMonth()
        Using f As New calnevel.debtfree1, b As New Boxes
            f.TextBox1.Text = "6000" : f.TextBox2.Text = "0" : f.DateTimePicker1.Value = Date.Now.Date.AddMonths(24)
            f.calcdebt1()
            ' At zero rate it is plain division: 6000 / 24 months = 250.
            Assert.Equal("Pay every month: 250.00", f.Label4.Text)
            ' Today's date gives zero months. The form refuses that rather than dividing by it.
            f.DateTimePicker1.Value = Date.Now.Date
            f.calcdebt1()
            Assert.Equal({"Please choose a date at least one month from today."}, b.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' wwibdf1 solves for the months instead: n = -ln(1 - P·i / payment) / ln(1 + i), rounded up so
    ''' a final part payment counts as a month.
    ''' </summary>
    <Fact>
    Public Sub DebtFreeMonthsCountsThePaymentsNeeded()
        Using f As New calnevel.wwibdf1
            ' 10000 at 12% paying 500: n = -ln(1 - 100/500) / ln(1.01) = 0.22314 / 0.00995 = 22.4, so 23 months.
            f.TextBox1.Text = "10000" : f.TextBox2.Text = "12" : f.TextBox3.Text = "500"
            f.calcmonths1()
            Assert.Equal("Months to be debt free: 23", f.Label4.Text)
            ' The end date is today plus the rounded-up month count.
            Assert.Equal("Debt free around: " & Us(Date.Now.Date.AddMonths(23)), f.Label5.Text)
            ' 5000 at 0% paying 400: 12.5, so 13 months.
            f.TextBox1.Text = "5000" : f.TextBox2.Text = "0" : f.TextBox3.Text = "400"
            ' At 0% it is plain division, 5000 / 400 = 12.5, rounded up to 13.
            f.calcmonths1()
            Assert.Equal("Months to be debt free: 13", f.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DebtFreeMonthsSaysNeverWhenThePaymentOnlyMeetsTheInterest()
        Using f As New calnevel.wwibdf1, b As New Boxes
            ' 12000 at 12% earns 120 a month; paying 120 never clears it, nor does paying 0 at 0%.
            f.TextBox1.Text = "12000" : f.TextBox2.Text = "12" : f.TextBox3.Text = "120"
            f.calcmonths1()
            f.TextBox2.Text = "0" : f.TextBox3.Text = "0"
            f.calcmonths1()
            ' A payment equal to the monthly interest makes 1 - P·i / payment zero, and a zero
            ' payment at zero rate makes no progress. Both get the same box.
            Assert.Equal(2, b.Texts.Count)
            Assert.All(b.Texts, Sub(s) Assert.Equal("Your monthly payment does not cover the interest. You will not be debt free with this payment.", s))
            ' After a refusal the label keeps only its caption, with no number.
            Assert.Equal("Months to be debt free:", f.Label4.Text)
        End Using
    End Sub

    ' ---- My Savings Calculator and My Target Investment ---------------------------------------------------

    <Fact>
    Public Sub SavingsCalculatorCompoundsMonthlySavings()
        ' savingsform1 uses the future value of a monthly deposit: deposit × ((1 + i)^n - 1) / i.
        Using f As New calnevel.savingsform1
            ' 1000 a month at 12% for 12 months: 1000 * (1.01^12 - 1) / 0.01.
            f.TextBox1.Text = "1000" : f.TextBox2.Text = "12" : f.TextBox3.Text = "12"
            f.calcsavings1()
            Assert.Equal("Total savings: 12,682.50", f.Label4.Text)
            ' Interest earned is the total less what was paid in: 12,682.50 - 12 × 1000.
            Assert.Equal("Interest earned: 682.50", f.Label6.Text)
            ' 500 a month at 6% for 24 months: 500 * (1.005^24 - 1) / 0.005.
            f.TextBox1.Text = "500" : f.TextBox2.Text = "6" : f.TextBox3.Text = "24"
            f.calcsavings1()
            ' 1.005^24 = 1.127160, so 500 × 25.43196 = 12,715.98.
            Assert.Equal("Total savings: 12,715.98", f.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavingsAndTargetAtZeroRateAddUpAndRefuseZeroMonths()
        ' targets1 reads planned rows when it works, so it gets an empty database of its own even
        ' though no rows are added.
        TestDb.Fresh()
        Using s As New calnevel.savingsform1, t As New calnevel.targets1, b As New Boxes
            s.TextBox1.Text = "1000" : s.TextBox2.Text = "0" : s.TextBox3.Text = "12"
            s.calcsavings1()
            ' At 0% the deposit formula would divide by zero. The form must fall back to 1000 ×
            ' 12.
            Assert.Equal("Total savings: 12,000.00", s.Label4.Text)
            Assert.Equal("Interest earned: 0.00", s.Label6.Text)
            t.TextBox1.Text = "12000" : t.TextBox2.Text = "0" : t.TextBox3.Text = "12"
            t.calctarget1()
            ' The target at 0% is the inverse: 12000 / 12.
            Assert.Equal("Invest every month: 1,000.00", t.Label4.Text)
            s.TextBox3.Text = "0"
            s.calcsavings1()
            t.TextBox3.Text = "0"
            t.calctarget1()
            ' Both forms refuse zero months with the same wording.
            Assert.Equal({"Number of months must be at least 1.", "Number of months must be at least 1."}, b.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub TargetInvestmentGivesTheMonthlyAmountAndThePlannedSavings()
        ' The planned rows fall 1, 6 and 18 months ahead, so a 12-month and a 24-month horizon see
        ' different sums.
        TestDb.Fresh()
        Plan(Date.Now.Date.AddMonths(1), 0, 3000)
        Plan(Date.Now.Date.AddMonths(6), 1200, 0)
        Plan(Date.Now.Date.AddMonths(18), 0, 5000)
        Using f As New calnevel.targets1
            ' Opened (as from Family Finance Planning's "How much will I save?") it shows the next 12 months: 3000 - 1200.
            f.Show()
            ' Show runs the form's load with its default month count. Only the rows within 12
            ' months count: 3000 - 1200.
            Assert.Equal("My planned transactions will save: 1,800.00", f.Label5.Text)
            ' 100000 in 12 months at 12%: 100000 * 0.01 / (1.01^12 - 1).
            f.TextBox1.Text = "100000" : f.TextBox2.Text = "12"
            ' The target is the deposit formula inverted: 100000 × 0.01 / 0.126825 = 7,884.88.
            ' That is the 8,884.88 EMI less the 1000 a month of interest.
            f.calctarget1()
            Assert.Equal("Invest every month: 7,884.88", f.Label4.Text)
            ' 60000 in 24 months at 8%: i = 0.006667, 1.006667^24 = 1.172888. The third planned row now counts.
            f.TextBox1.Text = "60000" : f.TextBox2.Text = "8" : f.TextBox3.Text = "24"
            f.calctarget1()
            Assert.Equal("Invest every month: 2,313.64", f.Label4.Text)
            ' The planned sum follows TextBox3. With 24 months the row at month 18 joins: 3000 -
            ' 1200 + 5000.
            Assert.Equal("My planned transactions will save: 6,800.00", f.Label5.Text)
        End Using
    End Sub

    ' ---- My Retirement Planning ---------------------------------------------------------------------------

    <Fact>
    Public Sub RetirementPlanningStartsFromTheBalancesAndFindsTheMonth()
        ' wcir11 starts from the sum of all account balances, so two accounts are seeded, one of
        ' them negative.
        TestDb.Fresh()
        Sql("insert into tbalances1 (name1, balance) values ('Cash', 6000), ('Card', -1000)")
        Using f As New calnevel.wcir11
            f.Show()
            ' 6000 + (-1000) = 5000, shown as a plain number without separators.
            Assert.Equal("5000", f.TextBox1.Text)
            ' 5000 at 12% plus 1000 a month: month 13 gives 19499.8, month 14 gives 5000 * 1.01^14 + 1000 * 14.9474.
            f.TextBox2.Text = "1000" : f.TextBox3.Text = "12" : f.TextBox4.Text = "20000"
            f.calcretire1()
            Assert.Equal("You can retire around: " & Us(Date.Now.Date.AddMonths(14)) & " (in 14 months)", f.Label5.Text)
            ' 5000 × 1.149474 = 5,747.37, plus 1000 × 14.9474 = 14,947.42, gives 20,694.79. Month
            ' 14 is the first month at or above 20000.
            Assert.Equal("Savings at retirement: 20,694.79", f.Label6.Text)
            ' 10000 at 0% plus 1000 a month reaches 70000 after 60 months.
            f.TextBox1.Text = "10000" : f.TextBox3.Text = "0" : f.TextBox4.Text = "70000"
            f.calcretire1()
            ' 10000 + 60 × 1000 equals 70000 exactly and month 60 is reported, so reaching the
            ' target exactly counts as enough.
            Assert.Equal("You can retire around: " & Us(Date.Now.Date.AddMonths(60)) & " (in 60 months)", f.Label5.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RetirementIsNowWhenTheSavingsSufficeAndNeverWithoutSaving()
        Using f As New calnevel.wcir11, b As New Boxes
            f.TextBox1.Text = "80000" : f.TextBox2.Text = "0" : f.TextBox3.Text = "0" : f.TextBox4.Text = "70000"
            f.calcretire1()
            ' Savings already above the target give month 0 and today's date.
            Assert.Equal("You can retire around: " & Us(Date.Now.Date) & " (in 0 months)", f.Label5.Text)
            f.TextBox1.Text = "1000"
            f.calcretire1()
            ' With no saving and no rate, 1000 never grows. The search stops after 50 years and
            ' says so in a box.
            Assert.Equal({"You will not have the amount you need in the next 50 years with these savings."}, b.Texts)
        End Using
    End Sub

    ' ---- When can I afford (cania1 over wcia1) ------------------------------------------------------------

    <Fact>
    Public Sub WhenCanIAffordUsesTheBalancesAndThePlannedTransactions()
        ' cania1 puts the current balances into TextBox4 and counts planned transactions as future
        ' income.
        TestDb.Fresh()
        Sql("insert into tbalances1 (name1, balance) values ('Cash', 1000)")
        Dim salary As Date = Date.Now.Date.AddMonths(1)
        Plan(salary, 0, 3000)
        Using f As New calnevel.cania1, b As New Boxes
            f.Show()
            ' The one 1000 balance is shown as its plain number.
            Assert.Equal("1000", f.TextBox4.Text)
            ' Half of 1000 + 3000 covers 1500 for every horizon that includes next month's salary.
            f.TextBox1.Text = "1500" : f.TextBox5.Text = "50"
            f.calcafford1()
            ' The afford date is the date of the planned salary row itself.
            Assert.Equal("You can afford it around " & Us(salary), f.Label6.Text)
            ' 2500 is more than half of 4000 even 24 months out.
            f.TextBox1.Text = "2500"
            f.calcafford1()
            ' The label wording differs from the box shown for the same verdict, as the final list
            ' shows.
            Assert.Equal("Your purchase is not recommended", f.Label6.Text)
            ' A 1500 down payment leaves 2500 less the EMIs paid: 1000 is below half of that until the 6th month
            ' (2500 - 500 = 2000).
            f.RadioButton2.Checked = True
            f.TextBox1.Text = "1500" : f.TextBox2.Text = "1000" : f.TextBox3.Text = "12"
            f.calcafford1()
            ' With RadioButton2 checked, TextBox2 is the EMI and TextBox3 its months, and TextBox1
            ' is read as the down payment.
            Assert.Equal("You will not be able to afford the emi based on your spending pattern.", f.Label6.Text)
            ' Each verdict comes both as label text and as a box. The not-recommended box has a
            ' longer wording than its label.
            Assert.Equal({"You can afford it around " & Us(salary), "Your purchase is not recommended based on your spending pattern.",
                          "You will not be able to afford the emi based on your spending pattern."}, b.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub WhenCanIAffordFromPastTransactionsAveragesThem()
        ' One credit of 1200 ten days ago falls inside the 90-day range chosen below. It is the
        ' only income to average.
        TestDb.Fresh()
        Sql("insert into tr1 (payee, date, amount, credit1) values ('pay', @p0, 0, 1200)", Date.Now.Date.AddDays(-10))
        Using f As New calnevel.cania1
            f.Show()
            ' 1200 over 90 days is 400 a month; a 25% savings rate leaves 300. 1000 + 4 * 300 first passes 2000.
            f.CheckBox1.Checked = True
            f.DateTimePicker1.Value = Date.Now.Date.AddDays(-90) : f.DateTimePicker2.Value = Date.Now.Date
            f.TextBox1.Text = "2000" : f.TextBox4.Text = "1000" : f.TextBox5.Text = "25"
            f.calcafford1()
            ' 1000 + 3 × 300 = 1900 falls short and 1000 + 4 × 300 = 2200 passes, so four months.
            Assert.Equal("You can afford it around " & Us(Date.Now.Date.AddMonths(4)), f.Label6.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WhenCanIAffordEdges()
        ' A planned salary exists, so the refusal below comes from the rate alone.
        TestDb.Fresh()
        Plan(Date.Now.Date.AddMonths(1), 0, 3000)
        Using f As New calnevel.cania1, b As New Boxes
            f.Show()
            ' A zero savings rate leaves nothing to spend.
            f.TextBox1.Text = "10" : f.TextBox4.Text = "1000" : f.TextBox5.Text = "0"
            f.calcafford1()
            ' Even a price of 10 is refused: 0% of the balance and the plan is 0.
            Assert.Equal("Your purchase is not recommended", f.Label6.Text)
            ' No months between the dates, and a blank price, are refused with the form's own messages.
            f.CheckBox1.Checked = True
            f.DateTimePicker1.Value = Date.Now.Date : f.DateTimePicker2.Value = Date.Now.Date
            f.calcafford1()
            f.TextBox1.Text = ""
            f.calcafford1()
            Assert.Equal({"Your purchase is not recommended based on your spending pattern.", "Please choose dates at least one month apart.",
                          "Please enter price or down payment, current balance and savings rate as numbers."}, b.Texts)
        End Using
        ' wcia1 itself over a zero-day range: no average, so a balance above the price affords it today.
        Dim w As New calnevel.wcia1
        Dim l As New Label
        ' Called straight on wcia1 with a label of its own. Equal start and end dates give nothing
        ' to average, so only the 1000 balance is set against the 500 price.
        w.onetimef1(500, l, 1000, Date.Now.Date, Date.Now.Date)
        ' The balance already covers the price, so the answer is today.
        Assert.Equal("You can afford it around " & Us(Date.Now.Date), l.Text)
    End Sub

    ' ---- Estimate Net Worth -------------------------------------------------------------------------------

    <Fact>
    Public Sub NetWorthAddsBalancesAssetsDepositsAndThePlan()
        ' estimated1 adds four parts up to the date in DateTimePicker1.
        TestDb.Fresh()
        Sql("insert into tbalances1 (name1, balance) values ('Cash', 1000), ('Card', -200)")
        ' An asset is valued as its amounts less its credits: 5000 - 1000.
        Sql("insert into tblassetstr1 (assetname1, amount, credit1) values ('Car', 5000, 0), ('Car', 0, 1000)")
        ' The deposit counts at its amount only. Its rate adds nothing to the estimate.
        Sql("insert into tblinv1 (name1, type1, amount, rate1) values ('FD', 'Fixed Deposit', 2000, 7)")
        Plan(Date.Now.Date.AddMonths(1), 0, 3000)
        Plan(Date.Now.Date.AddMonths(2), 500, 0)
        Plan(Date.Now.Date.AddYears(2), 0, 9999)
        Using f As New calnevel.estimated1
            f.Show()
            ' One year ahead: 800 + 4000 + 2000 + (3000 - 500).
            Assert.Equal("Account balances: 800.00", f.Label1.Text)
            ' Balances net out as 1000 - 200 = 800 on the line above.
            Assert.Equal("Capital assets: 4,000.00", f.Label2.Text)
            Assert.Equal("Fixed deposits and investments: 2,000.00", f.Label3.Text)
            ' 800 + 4000 + 2000 + 2500 = 9300. The picker's value on Show takes in the first two
            ' planned rows but not the 9999 two years out.
            Assert.Equal("Estimated net worth: 9,300.00", f.Label5.Text)
            ' Today: nothing planned yet.
            f.DateTimePicker1.Value = Date.Now.Date
            ' estimate1 is called again after the date changes rather than relying on the picker's
            ' events.
            f.estimate1()
            Assert.Equal("Planned credits less expenses: 0.00", f.Label4.Text)
            ' 9300 less the 2500 plan.
            Assert.Equal("Estimated net worth: 6,800.00", f.Label5.Text)
        End Using
    End Sub

    ' ---- Fixed Deposits and Investments -------------------------------------------------------------------

    <Fact>
    Public Sub AddedDepositShowsInTheViewAndCanBeDeleted()
        ' inv1 writes rows that plansall1 later reads from the same fresh database.
        TestDb.Fresh()
        Using a As New calnevel.inv1, b As New Boxes
            a.Show()
            a.TextBox1.Text = "Bank FD" : a.TextBox2.Text = "50000" : a.TextBox3.Text = "7.5"
            a.DateTimePicker2.Value = Date.Now.Date.AddYears(3)
            ' ComboBox1 is left at its default, so this row is stored as "Fixed Deposit". Index 1
            ' below gives "Investment".
            a.addinv1()
            a.TextBox1.Text = "Index fund" : a.ComboBox1.SelectedIndex = 1 : a.TextBox2.Text = "20000" : a.TextBox3.Text = "12"
            a.DateTimePicker2.Value = Date.Now.Date.AddYears(1)
            a.addinv1()
            a.TextBox1.Text = "Bonds" : a.TextBox2.Text = "lots" : a.TextBox3.Text = "6"
            ' "lots" is refused before any insert, so only two rows reach plansall1.
            a.addinv1()
            Assert.Equal({"Fixed deposit or investment added.", "Fixed deposit or investment added.",
                          "Amount and interest rate must be numerical."}, b.Texts)
        End Using
        Using v As New calnevel.plansall1
            v.Show()
            Dim g As DataGridView = v.DataGridView1
            Assert.Equal(2, g.Rows.Count)
            ' Sorted by maturity: the fund matures first.
            Assert.Equal("Index fund", g.Rows(0).Cells("Name").Value)
            Assert.Equal("Investment", g.Rows(0).Cells("Type").Value)
            Assert.Equal("Fixed Deposit", g.Rows(1).Cells("Type").Value)
            ' The rate cell is converted with CDbl, so the check does not depend on the cell's
            ' stored type.
            Assert.Equal(7.5, CDbl(g.Rows(1).Cells("Interest Rate").Value))
            Assert.Equal(Date.Now.Date.AddYears(3), g.Rows(1).Cells("Maturity Date").Value)
            ' 50000 + 20000.
            Assert.Equal("Total: 70,000.00", v.Label1.Text)
            ' deleteplan1 acts on the row of the current cell, so the cursor is moved to the fund
            ' first.
            g.CurrentCell = g.Rows(0).Cells("Name")
            v.deleteplan1()
            Assert.Equal(1, v.DataGridView1.Rows.Count)
            ' The total is recomputed after the deletion.
            Assert.Equal("Total: 50,000.00", v.Label1.Text)
        End Using
    End Sub

    ' ---- Unzip --------------------------------------------------------------------------------------------

    <Fact>
    Public Sub UnzipExtractsTheChosenFile()
        ' Each run uses its own temp folder, so files left by an earlier run cannot satisfy the
        ' check.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "calnevel-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Ionic.Zip builds an archive whose one entry sits inside a subfolder.
        Using z As New Ionic.Zip.ZipFile
            z.AddEntry("notes/a.txt", "hello")
            z.Save(Path.Combine(dir, "x.zip"))
        End Using
        Using f As New calnevel.zip1, b As New Boxes
            f.TextBox1.Text = Path.Combine(dir, "x.zip") : f.TextBox2.Text = Path.Combine(dir, "out")
            f.unzip1()
            ' The entry's folder path is kept under the destination folder.
            Assert.Equal("hello", File.ReadAllText(Path.Combine(dir, "out", "notes", "a.txt")))
            f.TextBox2.Text = ""
            f.unzip1()
            ' The success box names the destination folder. A blank destination is refused.
            Assert.Equal({"Files unzipped to " & Path.Combine(dir, "out"), "Please select the zip file and the folder to unzip to."}, b.Texts)
        End Using
    End Sub
End Class
