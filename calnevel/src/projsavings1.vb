Public Class projsavings1
    Public goal1 As Double
    Public plannedtodate1 As Double
    Public actualtodate1 As Double
    Public projected1 As Double

    Private Sub projsavings1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A saving goal usually runs for the year (helpall1.goalsall1), so the period opens on
        ' 1 January to 31 December of this year.
        DateTimePicker1.Value = New Date(Now.Year, 1, 1)
        DateTimePicker2.Value = New Date(Now.Year, 12, 31)
        calc1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, Now.Date)

        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For x As Integer = 0 To Controls.Count - 1
                Controls(x).Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Savings (credit - expense) of table tbl1 (tr1 actual, tr11 planned) from dt1 to dt2, both
    ''' days included. A period that ends before it starts gives 0.
    ''' </summary>
    Public Function net1(ByVal tbl1 As String, ByVal dt1 As Date, ByVal dt2 As Date) As Double
        If dt2.Date < dt1.Date Then Return 0
        Dim rs As New reportsql1
        Dim totals1 As DataTable = rs.gettable1("SELECT SUM(credit1) AS credit1, SUM(amount) AS expense1 FROM " & tbl1 & " WHERE date >= @p0 AND date < @p1", dt1.Date, dt2.Date.AddDays(1))
        Return rs.num1(totals1.Rows(0)("credit1")) - rs.num1(totals1.Rows(0)("expense1"))
    End Function

    ''' <summary>
    ''' The saving goal is the planned savings (tr11) of the whole period. Up to asof1 (today, kept
    ''' inside the period) the actual savings (tr1) are compared with the plan; the projection is
    ''' the actual savings so far plus the plan for the rest of the period. For example a goal of
    ''' 3000 over 12 months, 1500 planned and 1200 saved by June give a projection of 2700, 300
    ''' short of the goal.
    ''' </summary>
    Public Sub calc1(ByVal dt1 As Date, ByVal dt2 As Date, ByVal asof1 As Date)
        If asof1.Date > dt2.Date Then asof1 = dt2.Date
        If asof1.Date < dt1.Date Then asof1 = dt1.Date.AddDays(-1)
        goal1 = net1("tr11", dt1, dt2)
        plannedtodate1 = net1("tr11", dt1, asof1)
        actualtodate1 = net1("tr1", dt1, asof1)
        projected1 = actualtodate1 + net1("tr11", asof1.Date.AddDays(1), dt2)

        Dim g As New DataTable
        g.Columns.Add("Saving Goal", GetType(String))
        g.Columns.Add("Amount", GetType(Double))
        g.Rows.Add("Planned savings for the period (goal)", Math.Round(goal1, 2))
        g.Rows.Add("Planned savings up to " & asof1.ToShortDateString, Math.Round(plannedtodate1, 2))
        g.Rows.Add("Actual savings up to " & asof1.ToShortDateString, Math.Round(actualtodate1, 2))
        g.Rows.Add("Projected savings at the end of the period", Math.Round(projected1, 2))
        g.Rows.Add("Projected minus goal", Math.Round(projected1 - goal1, 2))
        DataGridView1.DataSource = g
        If Math.Round(projected1 - goal1, 2) >= 0 Then
            Label3.Text = "You are on track to achieve your saving goal."
        Else
            Label3.Text = "You are " & Math.Round(goal1 - projected1, 2) & " short of your saving goal."
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msg1 As String = New reportsql1().checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        calc1(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, Now.Date)
        Me.Cursor = Cursors.Default
    End Sub
End Class
