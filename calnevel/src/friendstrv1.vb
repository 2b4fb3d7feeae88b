' Shows two tables from a local SQL Server Compact database in two grids and removes a row when a
' particular column is clicked. The load handler fills both dataset tables first. In the lite
' edition it then disables every top-level control. Each grid's click handler reads the id from
' the row's first cell, passes it to deletecol1 and refills that grid's table.
Imports System.Data.SqlServerCe
Public Class friendstrv1

    Private Sub friendstrv1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Friendstr11TableAdapter.Fill(Me.DataSet1.friendstr11)
        Me.Friendstr1TableAdapter.Fill(Me.DataSet1.friendstr1)
        ' Both tables are filled before this check, so lite users still see the rows but cannot
        ' use the form.
        If My.Settings.lite1 Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            Dim i As Integer
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If e.ColumnIndex = 5 AndAlso e.RowIndex >= 0 Then
                ' Cell 0 is the hidden id column. A header click gives RowIndex -1 and deletes
                ' nothing.
                deletecol1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString())

                ' Refilling reloads the table from the database; without it the deleted row would
                ' stay visible in the grid.
                Me.Friendstr1TableAdapter.Fill(Me.DataSet1.friendstr1)

            End If

        Catch ex As Exception
            ' This also catches a null id cell, an id string that fails conversion to Integer, and
            ' database errors.
            MsgBox("Error deleting transaction", MsgBoxStyle.Information, "Information")
        End Try


    End Sub

    ''' <summary>
    ''' Opens its own connection for each call and deletes by a parameterized id; the Using block
    ''' closes the connection even when the command throws.
    ''' </summary>
    Sub deletecol1(ByVal id As Integer)
        Using con As New SqlCeConnection()
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "delete from friendstr1 where id=@id"
            cmd.Parameters.AddWithValue("@id", id)
            cmd.ExecuteNonQuery()
            con.Close()
        End Using
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Try
            ' Only column 6 triggers the call; header clicks give RowIndex -1 and are ignored.
            If e.ColumnIndex = 6 AndAlso e.RowIndex >= 0 Then
                ' The cell's string is implicitly converted to Integer for deletecol1's parameter.
                deletecol1(DataGridView2.Rows(e.RowIndex).Cells(0).Value.ToString())

                Me.Friendstr11TableAdapter.Fill(Me.DataSet1.friendstr11)

            End If

        Catch ex As Exception
            MsgBox("Error deleting transaction", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub
End Class
