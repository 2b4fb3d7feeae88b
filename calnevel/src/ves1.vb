Imports System.Data.SqlServerCe
Public Class ves1

    ''' <summary>
    ''' Loading only fills the grid. Each delete in DataGridView1_CellClick calls loadrules1 again,
    ''' so the grid is rebuilt from essentials1 rather than edited row by row.
    ''' </summary>
    Private Sub ves1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadrules1()
    End Sub

    ''' <summary>
    ''' Shows the rows of the essentials1 table (vendor and its category).
    ''' </summary>
    Sub loadrules1()
        ' The rows are added by hand instead of bound to a table, so clearing first keeps a reload
        ' from appending a second copy of every row.
        DataGridView1.Rows.Clear()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select payee,category from essentials1 order by payee"
            Dim dr As SqlCeDataReader = cmd1.ExecuteReader
            While dr.Read
                ' Cell 0 gets the payee and cell 1 the category. The click handler reads cell 0
                ' back as the key of the row to delete.
                DataGridView1.Rows.Add(dr.GetValue(0).ToString, dr.GetValue(1).ToString)
            End While
            dr.Close()
        End Using
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Column 2 holds the Delete buttons; RowIndex -1 is the header.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
            Using con1 As New SqlCeConnection
                con1.ConnectionString = My.Settings.Test11ConnectionString
                con1.Open()
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = con1
                ' The delete matches on payee alone, so every essentials1 row with that payee is
                ' removed, not only the one clicked.
                cmd1.CommandText = "delete from essentials1 where payee=@payee"
                cmd1.Parameters.AddWithValue("@payee", DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
                cmd1.ExecuteNonQuery()
            End Using
            loadrules1()
        End If
    End Sub
End Class
