Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > View and Manage My Statements: the statement of one account for a period
''' (its transactions with the period's expense, credit and net totals, and the account's stored
''' balance). Delete Statement removes that account's transactions of the period, for example a
''' statement imported twice or into the wrong account.
''' </summary>
Public Class statementsall1

    ''' <summary>
    ''' The period starts as the first of this month through today. Accounts are listed by name, and
    ''' the first is selected and loaded. With no accounts, nothing is loaded.
    ''' </summary>
    Private Sub statementsall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On the 15th, AddDays(-15 + 1) moves back 14 days to the 1st.
        DateTimePicker1.Value = Now.Date.AddDays(-Now.Day + 1)
        DateTimePicker2.Value = Now.Date
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select name1 from tbalances1 order by name1"
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                ComboBox1.Items.Add(dr1.GetValue(0).ToString)
            End While
            dr1.Close()
            con1.Close()
        End Using
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
            loadstatement1()
        End If
    End Sub

    Private Function newcommand1(ByVal con1 As SqlCeConnection, ByVal sql1 As String) As SqlCeCommand
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        cmd1.CommandText = sql1
        cmd1.Parameters.AddWithValue("@accounts1", ComboBox1.Text)
        ' The period runs from the start of the From day to the end of the To day.
        If sql1.Contains("@dt1") Then
            cmd1.Parameters.AddWithValue("@dt1", DateTimePicker1.Value.Date)
            ' A To date of 31 March binds 1 April at midnight, so "date < @dt2" keeps every time
            ' on 31 March.
            cmd1.Parameters.AddWithValue("@dt2", DateTimePicker2.Value.Date.AddDays(1))
        End If
        Return cmd1
    End Function

    Public Sub loadstatement1()
        Dim tbl1 As DataTable
        Dim balance1 As String = ""
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            ' The grid code below reads these columns by position: 0 (id, hidden), 1 (Date,
            ' formatted), 4 (Expense) and 5 (Credit, summed).
            tbl1 = database1.readtable1(newcommand1(con1, "Select id, date as [Date], payee as Vendor, category as Category, amount as Expense, credit1 as Credit from tr1 where accounts1=@accounts1 and date >= @dt1 and date < @dt2 order by date, id"))
            Dim dr1 As SqlCeDataReader = newcommand1(con1, "Select balance, date1 from tbalances1 where name1=@accounts1").ExecuteReader
            ' If several balance rows share the name, the last one read wins. If none match,
            ' Label5 is left blank.
            While dr1.Read
                balance1 = "Account balance: " & dr1.GetValue(0).ToString & " (last updated " & Convert.ToDateTime(dr1.GetValue(1)).ToShortDateString & ")"
            End While
            dr1.Close()
            con1.Close()
        End Using
        DataGridView1.DataSource = tbl1
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).DefaultCellStyle.Format = "d"
        Dim expense1, credit1 As Double
        ' NULL amounts are skipped, so they count as 0. For example, expenses 12.5 and 7.5 with a
        ' credit of 30 give Expense 20, Credit 30 and Net 10.
        For Each r As DataRow In tbl1.Rows
            If Not IsDBNull(r(4)) Then expense1 += Convert.ToDouble(r(4))
            If Not IsDBNull(r(5)) Then credit1 += Convert.ToDouble(r(5))
        Next
        Label4.Text = "Transactions: " & tbl1.Rows.Count & "    Expense: " & Math.Round(expense1, 2) & "    Credit: " & Math.Round(credit1, 2) & "    Net: " & Math.Round(credit1 - expense1, 2)
        Label5.Text = balance1
    End Sub

    Public Sub deletestatement1()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            ' Uses the account and dates as they stand now, which may differ from the statement
            ' last shown if the pickers changed without a reload.
            newcommand1(con1, "Delete from tr1 where accounts1=@accounts1 and date >= @dt1 and date < @dt2").ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select an account.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            loadstatement1()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select an account.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If MsgBox("All transactions of " & ComboBox1.Text & " from " & DateTimePicker1.Value.ToShortDateString & " to " & DateTimePicker2.Value.ToShortDateString & " will be deleted. Press yes to confirm or no to cancel.", MsgBoxStyle.YesNo, "Information") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' The reload after the delete refreshes the grid and totals. An error in either step
            ' shows the same database message.
            deletestatement1()
            loadstatement1()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
