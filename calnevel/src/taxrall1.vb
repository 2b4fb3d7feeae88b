''' <summary>
''' Totals the transactions in tr1 by tax provision over a chosen period. load1 runs one grouped
''' query through reportsql1 and copies its rows into a typed table for the grid. It also sums the
''' expense and credit totals into texpense1 and tcredit1 for the label. Button1 lets checkperiod1
''' approve the period before load1 runs again.
''' </summary>
Public Class taxrall1
    Public texpense1 As Double
    Public tcredit1 As Double

    Private Sub taxrall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The period starts on 1 January of this year and ends today.
        DateTimePicker1.Value = New Date(Now.Year, 1, 1)
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
    End Sub

    ''' <summary>
    ''' Totals tr1 over the period by tax provision (tr1.description, the "Tax description" of
    ''' transall1), with the provision's description from the tax table. Transactions without a
    ''' provision are left out.
    ''' </summary>
    Public Sub load1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim rs As New reportsql1
        ' The end bound is the day after dt2, compared with "<", so every time on the last day
        ' counts: a period ending 31 March takes dates before 1 April. The LEFT JOIN keeps
        ' provisions missing from the tax table, and their empty description comes from ToString
        ' of DBNull.
        Dim t As DataTable = rs.gettable1("SELECT tbl1.taxp1, tax.short1, tbl1.expense1, tbl1.credit1, tbl1.count1 FROM (SELECT description AS taxp1, SUM(amount) AS expense1, SUM(credit1) AS credit1, COUNT(*) AS count1 FROM tr1 WHERE date >= @p0 AND date < @p1 AND description <> '' GROUP BY description) AS tbl1 LEFT OUTER JOIN tax ON tbl1.taxp1 = tax.taxp1 ORDER BY tbl1.taxp1", dt1.Date, dt2.Date.AddDays(1))
        Dim g As New DataTable
        g.Columns.Add("Tax Provision", GetType(String))
        g.Columns.Add("Description", GetType(String))
        g.Columns.Add("Expense", GetType(Double))
        g.Columns.Add("Credit", GetType(Double))
        g.Columns.Add("Transactions", GetType(Integer))
        ' Reset on each call so that a second load does not add to the first one's totals.
        texpense1 = 0
        tcredit1 = 0
        For Each r As DataRow In t.Rows
            ' Each row is rounded for display, but the totals add the unrounded values and round
            ' once. Two rows of 0.004 therefore show 0 each, while the total shows 0.01.
            g.Rows.Add(r("taxp1").ToString, r("short1").ToString, Math.Round(rs.num1(r("expense1")), 2), Math.Round(rs.num1(r("credit1")), 2), CInt(r("count1")))
            texpense1 = texpense1 + rs.num1(r("expense1"))
            tcredit1 = tcredit1 + rs.num1(r("credit1"))
        Next
        DataGridView1.DataSource = g
        Label3.Text = "Total Expense under tax provisions: " & Math.Round(texpense1, 2) & "    Total Credit: " & Math.Round(tcredit1, 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New reportsql1
        Dim msg1 As String = rs.checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
        ' A non-empty message stops the reload, and the grid keeps its previous result.
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        Me.Cursor = Cursors.Default
    End Sub
End Class
