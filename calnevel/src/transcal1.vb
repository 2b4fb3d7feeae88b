Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > Transaction Calendar by Month: the calendar marks in bold the days of the
''' shown month that have transactions, the grid lists that month's transactions by date and the
''' labels give the month's expense and credit totals.
''' </summary>
Public Class transcal1
    Public month1 As Date

    Private Sub transcal1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadmonth1(Now.Date)
    End Sub

    Public Sub loadmonth1(ByVal day1 As Date)
        month1 = New Date(day1.Year, day1.Month, 1)
        Dim tbl1 As DataTable
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select date as [Date], payee as Vendor, accounts1 as Account, category as Category, amount as Expense, credit1 as Credit from tr1 where date >= @dt1 and date < @dt2 order by date, id"
            cmd1.Parameters.AddWithValue("@dt1", month1)
            cmd1.Parameters.AddWithValue("@dt2", month1.AddMonths(1))
            tbl1 = database1.readtable1(cmd1)
            con1.Close()
        End Using
        DataGridView1.DataSource = tbl1
        DataGridView1.Columns(0).DefaultCellStyle.Format = "d"
        Dim days1 As New List(Of Date)
        Dim expense1, credit1 As Double
        For Each r As DataRow In tbl1.Rows
            days1.Add(Convert.ToDateTime(r(0)).Date)
            If Not IsDBNull(r(4)) Then expense1 += Convert.ToDouble(r(4))
            If Not IsDBNull(r(5)) Then credit1 += Convert.ToDouble(r(5))
        Next
        MonthCalendar1.BoldedDates = days1.ToArray
        Label2.Text = "Expense in " & month1.ToString("MMMM yyyy") & ": " & Math.Round(expense1, 2)
        Label3.Text = "Credit in " & month1.ToString("MMMM yyyy") & ": " & Math.Round(credit1, 2)
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' Only a change of month reloads; moving within the month keeps the list.
        If e.Start.Year <> month1.Year OrElse e.Start.Month <> month1.Month Then
            Try
                loadmonth1(e.Start)
            Catch ex As Exception
                MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
            End Try
        End If
    End Sub
End Class
