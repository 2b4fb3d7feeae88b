''' <summary>
''' Projects the running balance of all accounts across the months of a chosen period using the
''' planned entries in tr11, and shows one grid row per month plus a verdict label. On load the
''' period ends on 31 December of the current year and load1 runs at once. Button1 first has
''' reportsql1.checkperiod1 vet the two dates and reruns load1 only when it returns "". The public
''' fields balance1 and lowest1 are overwritten by each load1 call, so they reflect only the latest
''' review.
''' </summary>
Public Class feasibility1
    ''' <summary>
    ''' Sum of tbalances1 at the time of the last load1 call, used as the opening balance of the
    ''' first month.
    ''' </summary>
    Public balance1 As Double
    ''' <summary>
    ''' Seeded with balance1, so it never exceeds the starting balance. Its negation is the amount
    ''' the not-feasible message says is needed.
    ''' </summary>
    Public lowest1 As Double

    Private Sub feasibility1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The plan is reviewed from today to the end of this year.
        DateTimePicker2.Value = New Date(Now.Year, 12, 31)
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
    End Sub

    ''' <summary>
    ''' Reviews the plan (tr11) month by month: starting from the balance of all accounts
    ''' (tbalances1, as the dashboard's total), each month adds its planned credit and takes away its
    ''' planned expense. The plan is feasible while the balance never falls below 0.
    ''' </summary>
    Public Sub load1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim rs As New reportsql1
        ' SUM yields NULL when tbalances1 has no rows, so the value goes through rs.num1 before it
        ' is used as a number.
        balance1 = rs.num1(rs.gettable1("SELECT SUM(balance) AS balance1 FROM tbalances1").Rows(0)("balance1"))
        ' The exclusive upper bound of dt2 plus one day keeps all of the last day. With dt2 = 31
        ' Dec, a row dated 31 Dec 18:00 passes date < 1 Jan.
        Dim t As DataTable = rs.gettable1("SELECT date, amount, credit1 FROM tr11 WHERE date >= @p0 AND date < @p1", dt1.Date, dt2.Date.AddDays(1))

        Dim g As New DataTable
        g.Columns.Add("Month", GetType(String))
        g.Columns.Add("Planned Credit", GetType(Double))
        g.Columns.Add("Planned Expense", GetType(Double))
        g.Columns.Add("Net", GetType(Double))
        g.Columns.Add("Balance", GetType(Double))
        g.Columns.Add("Status", GetType(String))
        Dim bal As Double = balance1
        lowest1 = balance1
        Dim short1 As String = ""
        ' Starting on the 1st makes the dt2 <= test count the last month even when dt2's day is
        ' earlier than dt1's. With dt1 = 15 Mar and dt2 = 10 May, m takes 1 Mar, 1 Apr and 1 May,
        ' which gives three rows.
        Dim m As New Date(dt1.Year, dt1.Month, 1)
        Do While m <= dt2.Date
            Dim credit1 As Double = 0
            Dim expense1 As Double = 0
            For Each r As DataRow In t.Rows
                Dim d As Date = Convert.ToDateTime(r("date"))
                If d.Year = m.Year AndAlso d.Month = m.Month Then
                    credit1 = credit1 + rs.num1(r("credit1"))
                    expense1 = expense1 + rs.num1(r("amount"))
                End If
            Next
            ' The balance carries from month to month, so an early shortfall lowers every later
            ' month.
            bal = bal + credit1 - expense1
            Dim status1 As String = "OK"
            ' The test uses the 2-decimal value, so float residue such as -0.0000001 is not
            ' reported as a shortfall.
            If Math.Round(bal, 2) < 0 Then
                status1 = "Short by " & Math.Round(-bal, 2)
                If short1 = "" Then short1 = m.ToString("MM/yyyy")
            End If
            ' lowest1 tracks the unrounded balance in every month, not only in short months.
            If bal < lowest1 Then lowest1 = bal
            g.Rows.Add(m.ToString("MM/yyyy"), Math.Round(credit1, 2), Math.Round(expense1, 2), Math.Round(credit1 - expense1, 2), Math.Round(bal, 2), status1)
            m = m.AddMonths(1)
        Loop
        DataGridView1.DataSource = g
        If short1 = "" Then
            Label3.Text = "Starting balance " & Math.Round(balance1, 2) & ". Your plan is feasible: the balance never falls below 0."
        Else
            ' short1 is the first short month, but the amount is the deepest dip. With a start of
            ' 100 and monthly nets of -150, -50 and +300, balances are -50, -100 and 200, so the
            ' first month is named and 100 is needed.
            Label3.Text = "Starting balance " & Math.Round(balance1, 2) & ". Your plan is not feasible: the balance falls below 0 in " & short1 & " and needs " & Math.Round(-lowest1, 2) & " more."
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New reportsql1
        Dim msg1 As String = rs.checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        Me.Cursor = Cursors.Default
    End Sub
End Class
