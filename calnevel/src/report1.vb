Public Class report1
    Public texpense1 As Double
    Public tcredit1 As Double

    Private Sub report1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' As in proj1, the period starts one month before today and ends today.
        DateTimePicker1.Value = Now.AddMonths(-1)
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
    End Sub

    ''' <summary>
    ''' Totals tr1 over the period by category, or by vendor when RadioButton2 is checked, largest
    ''' expense first. An empty category or vendor is shown as 'unassigned'. % Expense is the row's
    ''' share of the period's expense total; for example 450 of 1800 gives 25.
    ''' </summary>
    Public Sub load1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim col1 As String = "category"
        Dim title1 As String = "Category"
        If RadioButton2.Checked = True Then
            col1 = "payee"
            title1 = "Vendor"
        End If
        Dim rs As New reportsql1
        Dim tbl1 As DataTable = rs.gettable1("SELECT COALESCE(" & col1 & ",'') AS name1, SUM(amount) AS expense1, SUM(credit1) AS credit1, COUNT(*) AS count1 FROM tr1 WHERE date >= @p0 AND date < @p1 GROUP BY COALESCE(" & col1 & ",'') ORDER BY SUM(amount) DESC", dt1.Date, dt2.Date.AddDays(1))
        texpense1 = 0
        tcredit1 = 0
        For Each r As DataRow In tbl1.Rows
            texpense1 = texpense1 + rs.num1(r("expense1"))
            tcredit1 = tcredit1 + rs.num1(r("credit1"))
        Next

        Dim g As New DataTable
        g.Columns.Add(title1, GetType(String))
        g.Columns.Add("Expense", GetType(Double))
        g.Columns.Add("Credit", GetType(Double))
        g.Columns.Add("% Expense", GetType(Double))
        g.Columns.Add("Transactions", GetType(Integer))
        For Each r As DataRow In tbl1.Rows
            Dim name1 As String = r("name1").ToString
            If name1 = "" Then name1 = "unassigned"
            Dim share1 As Double = 0
            If texpense1 <> 0 Then share1 = Math.Round(rs.num1(r("expense1")) / texpense1 * 100, 2)
            g.Rows.Add(name1, Math.Round(rs.num1(r("expense1")), 2), Math.Round(rs.num1(r("credit1")), 2), share1, CInt(r("count1")))
        Next
        DataGridView1.DataSource = g
        Label3.Text = "Total Expense: " & Math.Round(texpense1, 2) & "    Total Credit: " & Math.Round(tcredit1, 2) & "    Net: " & Math.Round(tcredit1 - texpense1, 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msg1 As String = New reportsql1().checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        Me.Cursor = Cursors.Default
    End Sub
End Class
