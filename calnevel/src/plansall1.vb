Imports System.Data.SqlServerCe
''' <summary>
''' Lists the fixed deposits and investments (tblinv1) with their total, and deletes the selected one.
''' </summary>
Public Class plansall1

    Sub loadplans1()
        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, "select id, name1 as Name, type1 as Type, amount as Amount, rate1 as [Interest Rate], date1 as [Start Date], maturity1 as [Maturity Date] from tblinv1 order by maturity1")
        ' The id column is selected so that deleteplan1 can read it from the current row, but it
        ' is hidden from the user.
        DataGridView1.Columns("id").Visible = False
        Dim total1 As Double = 0
        ' The total sums the Amount of every listed row and is formatted with thousands
        ' separators, e.g. amounts 1000 and 2500.5 show "Total: 3,500.50".
        For Each r As DataRow In CType(DataGridView1.DataSource, DataTable).Rows
            total1 = total1 + Convert.ToDouble(r("Amount"))
        Next
        Label1.Text = "Total: " & Format(total1, "#,##0.00")
    End Sub

    Sub deleteplan1()
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("Please select a fixed deposit or investment.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "delete from tblinv1 where id=@id"
            ' The row is deleted by its hidden id, so two plans with the same name are still told
            ' apart.
            cmd.Parameters.AddWithValue("@id", Convert.ToInt32(DataGridView1.CurrentRow.Cells("id").Value))
            cmd.ExecuteNonQuery()
            con.Close()
        End Using
        ' Reloading refreshes both the grid and the total, so the deleted plan no longer counts.
        loadplans1()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        deleteplan1()
    End Sub

    Private Sub plansall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadplans1()
    End Sub
End Class
