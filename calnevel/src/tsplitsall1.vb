Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > Merge or Split Transactions (helpall1.mergesplittransall1). The grid lists
''' the expenses (credit 0) in the chosen date range. Confirm Split with one row selected moves
''' the split amount out of that expense into a new expense for the chosen vendor and date; with
''' several rows selected it replaces them by one expense of their total. The new row keeps the
''' account and category of the (first) selected row, so account totals do not change.
''' </summary>
Public Class tsplitsall1

    Private Sub tsplitsall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Now.Date.AddDays(-Now.Day + 1)
        DateTimePicker2.Value = Now.Date
        DateTimePicker3.Value = Now.Date
        loadtrans1()
    End Sub

    Private Function newcommand1(ByVal con1 As SqlCeConnection, ByVal sql1 As String) As SqlCeCommand
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        cmd1.CommandText = sql1
        Return cmd1
    End Function

    ''' <summary>
    ''' Fills the grid with the expenses of the date range (both ends included) and the vendor
    ''' list with every vendor in tr1.
    ''' </summary>
    Public Sub loadtrans1()
        Dim tbl1 As DataTable
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As SqlCeCommand = newcommand1(con1, "Select id, date as [Date], payee as Vendor, accounts1 as Account, category as Category, amount as Expense from tr1 where date >= @dt1 and date < @dt2 and amount > 0 and (credit1 = 0 or credit1 is null) order by date, id")
            cmd1.Parameters.AddWithValue("@dt1", DateTimePicker1.Value.Date)
            cmd1.Parameters.AddWithValue("@dt2", DateTimePicker2.Value.Date.AddDays(1))
            tbl1 = database1.readtable1(cmd1)
            Dim vendor1 As String = ComboBox1.Text
            ComboBox1.Items.Clear()
            Dim dr1 As SqlCeDataReader = newcommand1(con1, "Select distinct payee from tr1 order by payee").ExecuteReader
            While dr1.Read
                ComboBox1.Items.Add(dr1.GetValue(0).ToString)
            End While
            dr1.Close()
            ComboBox1.Text = vendor1
            con1.Close()
        End Using
        DataGridView1.DataSource = tbl1
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).DefaultCellStyle.Format = "d"
    End Sub

    ''' <summary>
    ''' Moves amount1 out of expense id1 into a new expense of vendor1 on date1.
    ''' </summary>
    Public Sub split1(ByVal id1 As Integer, ByVal vendor1 As String, ByVal amount1 As Double, ByVal date1 As Date)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As SqlCeCommand = newcommand1(con1, "Insert into tr1(payee,date,amount,credit1,accounts1,category,description,fitid) Select @payee,@date,@amount,0,accounts1,category,'','' from tr1 where id=@id")
            cmd1.Parameters.AddWithValue("@payee", vendor1)
            cmd1.Parameters.AddWithValue("@date", date1)
            cmd1.Parameters.AddWithValue("@amount", amount1)
            cmd1.Parameters.AddWithValue("@id", id1)
            cmd1.ExecuteNonQuery()
            cmd1 = newcommand1(con1, "Update tr1 set amount=amount-@amount where id=@id")
            cmd1.Parameters.AddWithValue("@amount", amount1)
            cmd1.Parameters.AddWithValue("@id", id1)
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the expenses ids1 by one expense of their total for vendor1 on date1.
    ''' </summary>
    Public Sub merge1(ByVal ids1 As List(Of Integer), ByVal vendor1 As String, ByVal date1 As Date)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim total1 As Double = 0
            For Each id1 As Integer In ids1
                Dim cmd2 As SqlCeCommand = newcommand1(con1, "Select amount from tr1 where id=@id")
                cmd2.Parameters.AddWithValue("@id", id1)
                Dim dr1 As SqlCeDataReader = cmd2.ExecuteReader
                While dr1.Read
                    total1 += Convert.ToDouble(dr1.GetValue(0))
                End While
                dr1.Close()
            Next
            ' The new row is made as a split of the first one, which then goes with the others.
            split1(ids1(0), vendor1, total1, date1)
            For Each id1 As Integer In ids1
                Dim cmd1 As SqlCeCommand = newcommand1(con1, "Delete from tr1 where id=@id")
                cmd1.Parameters.AddWithValue("@id", id1)
                cmd1.ExecuteNonQuery()
            Next
            con1.Close()
        End Using
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            loadtrans1()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rows1 As DataGridViewSelectedRowCollection = DataGridView1.SelectedRows
        If rows1.Count = 0 Then
            MsgBox("Please select the transaction to split or the transactions to merge.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim vendor1 As String = ComboBox1.Text.Trim
        If vendor1 = "" Then
            MsgBox("Please select or add the vendor.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If DateTimePicker3.Value.Date > Now.Date Then
            MsgBox("Only Past transactions can be entered into transaction register.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            If rows1.Count = 1 Then
                Dim amount1 As Double
                If Not Double.TryParse(TextBox1.Text.Trim, amount1) Then
                    MsgBox("Split amount must be numeric.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                ' Splitting the whole amount or more would leave a zero or negative expense.
                If amount1 <= 0 OrElse amount1 >= Convert.ToDouble(rows1(0).Cells(5).Value) Then
                    MsgBox("The split amount must be more than 0 and less than the amount of the selected transaction.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                split1(Convert.ToInt32(rows1(0).Cells(0).Value), vendor1, amount1, DateTimePicker3.Value.Date)
            Else
                Dim ids1 As New List(Of Integer)
                For i As Integer = rows1.Count - 1 To 0 Step -1
                    ' A merge across accounts would move money from one account to another.
                    If rows1(i).Cells(3).Value.ToString <> rows1(0).Cells(3).Value.ToString Then
                        MsgBox("Please select transactions of one account to merge.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                    ids1.Add(Convert.ToInt32(rows1(i).Cells(0).Value))
                Next
                merge1(ids1, vendor1, DateTimePicker3.Value.Date)
            End If
            TextBox1.Text = ""
            loadtrans1()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().mergesplittransall1()
        help1.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
