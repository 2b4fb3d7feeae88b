Public Class potentials1
    Public texpense1 As Double
    Public tnonessential1 As Double

    Private Sub potentials1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Now.AddMonths(-1)
        load1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)

        ' As in proj1, the report loads first and is then locked in the lite edition.
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For x As Integer = 0 To Controls.Count - 1
                Controls(x).Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' The potential saving is the expense on non essential vendors in the period: transactions
    ''' marked "Non Essential" (tr1.essentials1) or whose vendor has a "Non Essential" rule in the
    ''' essentials1 table (Category > Essentials and Non Essentials). Listed by vendor, largest first.
    ''' </summary>
    Public Sub load1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim rs As New reportsql1
        Dim payees1 As DataTable = rs.gettable1("SELECT payee, SUM(amount) AS expense1, COUNT(*) AS count1 FROM tr1 WHERE date >= @p0 AND date < @p1 AND (essentials1 = @p2 OR payee IN (SELECT payee FROM essentials1 WHERE category = @p2)) GROUP BY payee ORDER BY SUM(amount) DESC", dt1.Date, dt2.Date.AddDays(1), "Non Essential")
        Dim all1 As DataTable = rs.gettable1("SELECT SUM(amount) AS expense1 FROM tr1 WHERE date >= @p0 AND date < @p1", dt1.Date, dt2.Date.AddDays(1))
        texpense1 = rs.num1(all1.Rows(0)("expense1"))
        tnonessential1 = 0
        Dim g As New DataTable
        g.Columns.Add("Vendor", GetType(String))
        g.Columns.Add("Non Essential Expense", GetType(Double))
        g.Columns.Add("Transactions", GetType(Integer))
        For Each r As DataRow In payees1.Rows
            g.Rows.Add(r("payee").ToString, Math.Round(rs.num1(r("expense1")), 2), CInt(r("count1")))
            tnonessential1 = tnonessential1 + rs.num1(r("expense1"))
        Next
        DataGridView1.DataSource = g
        Dim share1 As Double = 0
        If texpense1 <> 0 Then share1 = Math.Round(tnonessential1 / texpense1 * 100, 2)
        Label3.Text = "My Potential Savings: " & Math.Round(tnonessential1, 2) & " (" & share1 & "% of the total expense of " & Math.Round(texpense1, 2) & ")"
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
