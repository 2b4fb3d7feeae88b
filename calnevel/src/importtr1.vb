Imports System.Data.SqlServerCe
''' <summary>
''' Links register transactions (tr1) to an expense report: each ticked row becomes a tblexrep1 row
''' (report name, transaction id). The grid lists only transactions not yet on a report.
''' </summary>
Public Class importtr1

    ''' <summary>
    ''' The report list is filled and the grid loaded before the lite check, so a lite user still
    ''' sees the transactions, but every top-level control, the grid included, is disabled after the
    ''' message.
    ''' </summary>
    Private Sub importtr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rep1 As New expenser1
        rep1.loadcombo1(ComboBox1)
        loadtr1()
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    Sub loadtr1()
        Dim db1 As New database1
        ' The NOT IN subquery hides any transaction already linked to a report, so each
        ' transaction can be linked only once through this form.
        db1.loaddgview1(DataGridView1, "Select id,payee as Vendor,category as Category,date as Date,amount as Expense,credit1 as Credit from tr1 where id not in (select trid1 from tblexrep1) order by date")
        ' id is hidden but kept in the grid, because Button1_Click reads it to build each link
        ' row.
        DataGridView1.Columns("id").Visible = False
        ' The loop starts at 1, so only column 0, which Button1_Click reads as the tick box, stays
        ' editable.
        For i As Integer = 1 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).ReadOnly = True
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select an expense report.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' EndEdit commits a tick still being edited in the grid; without it the last box clicked
        ' could read as unticked.
        DataGridView1.EndEdit()
        Dim cnt1 As Integer = 0
        Try
            ' All inserts share one connection and no transaction, so after an error the rows
            ' already inserted stay linked, the message is shown and the grid is not reloaded.
            Using cn As New SqlCeConnection
                cn.ConnectionString = My.Settings.Test11ConnectionString
                cn.Open()
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    ' CBool of an empty cell (Nothing) gives False, so rows never ticked are
                    ' skipped.
                    If CBool(DataGridView1.Rows(i).Cells(0).Value) Then
                        Dim cmd1 As New SqlCeCommand
                        cmd1.Connection = cn
                        cmd1.CommandText = "Insert into tblexrep1(etr1,trid1) values(@etr1,@trid1)"
                        cmd1.Parameters.AddWithValue("@etr1", ComboBox1.Text)
                        cmd1.Parameters.AddWithValue("@trid1", CInt(DataGridView1.Rows(i).Cells("id").Value))
                        cmd1.ExecuteNonQuery()
                        cnt1 += 1
                    End If
                Next
                cn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Error importing transactions", MsgBoxStyle.Information, "Information")
            Exit Sub
        End Try
        ' cnt1 is 0 only when the loop finished with no row ticked, so nothing was written.
        If cnt1 = 0 Then
            MsgBox("Please select the transactions to import.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Label2.Text = cnt1 & " transactions imported to " & ComboBox1.Text
        ' Reloading drops the rows just linked, because the query now excludes them.
        loadtr1()
    End Sub
End Class
