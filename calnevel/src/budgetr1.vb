Public Class budgetr1
    Public tbudget1 As Double
    Public texpense1 As Double

    Private Sub budgetr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The period starts on the first day of this month and ends today, as on the dashboard.
        DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
    End Sub

    ''' <summary>
    ''' The number of months a period covers, counting each calendar month by the share of its days
    ''' that fall in the period (both ends included). 1 Mar to 30 Apr gives 2; 1 Jan to 15 Jan gives
    ''' 15/31.
    ''' </summary>
    Public Function months1(ByVal dt1 As Date, ByVal dt2 As Date) As Double
        Dim m As Double = 0
        Dim d As Date = dt1.Date
        Do While d <= dt2.Date
            Dim first1 As New Date(d.Year, d.Month, 1)
            Dim last1 As Date = first1.AddMonths(1).AddDays(-1)
            If last1 > dt2.Date Then last1 = dt2.Date
            m = m + ((last1 - d).Days + 1) / Date.DaysInMonth(d.Year, d.Month)
            d = last1.AddDays(1)
        Loop
        Return m
    End Function

    ''' <summary>
    ''' Compares each category's budget (category1.budget is per month, so it is multiplied by
    ''' months1 of the period) with the expense of tr1 in the period. Categories with spending but
    ''' no category1 row get a budget of 0; an empty category is shown as 'unassigned'.
    ''' </summary>
    Public Sub load1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim rs As New reportsql1
        Dim months As Double = months1(dt1, dt2)
        Dim cat1 As DataTable = rs.gettable1("SELECT category, budget FROM category1")
        Dim spent1 As DataTable = rs.gettable1("SELECT COALESCE(category,'') AS name1, SUM(amount) AS expense1 FROM tr1 WHERE date >= @p0 AND date < @p1 GROUP BY COALESCE(category,'')", dt1.Date, dt2.Date.AddDays(1))
        Dim actual1 As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In spent1.Rows
            actual1(r("name1").ToString) = rs.num1(r("expense1"))
        Next

        Dim g As New DataTable
        g.Columns.Add("Category", GetType(String))
        g.Columns.Add("Budget per Month", GetType(Double))
        g.Columns.Add("Budget for Period", GetType(Double))
        g.Columns.Add("Actual Expense", GetType(Double))
        g.Columns.Add("Remaining", GetType(Double))
        g.Columns.Add("% Used", GetType(Double))
        tbudget1 = 0
        texpense1 = 0
        For Each r As DataRow In cat1.Rows
            Dim name1 As String = r("category").ToString
            Dim spent As Double = 0
            If actual1.ContainsKey(name1) Then
                spent = actual1(name1)
                actual1.Remove(name1)
            End If
            addrow1(g, name1, rs.num1(r("budget")), months, spent)
        Next
        For Each k As String In actual1.Keys
            addrow1(g, IIf(k = "", "unassigned", k).ToString, 0, months, actual1(k))
        Next
        DataGridView1.DataSource = g
        Label3.Text = "Months in period: " & Math.Round(months, 2) & "    Total Budget: " & Math.Round(tbudget1, 2) & "    Total Expense: " & Math.Round(texpense1, 2) & "    Remaining: " & Math.Round(tbudget1 - texpense1, 2)
    End Sub

    Sub addrow1(ByVal g As DataTable, ByVal name1 As String, ByVal budget1 As Double, ByVal months As Double, ByVal spent As Double)
        Dim pbudget1 As Double = budget1 * months
        Dim used1 As Double = 0
        If pbudget1 <> 0 Then used1 = Math.Round(spent / pbudget1 * 100, 2)
        g.Rows.Add(name1, budget1, Math.Round(pbudget1, 2), Math.Round(spent, 2), Math.Round(pbudget1 - spent, 2), used1)
        tbudget1 = tbudget1 + pbudget1
        texpense1 = texpense1 + spent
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
