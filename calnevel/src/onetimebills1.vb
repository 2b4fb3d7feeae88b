' Shows one-time bills from the billesotf1 table in a grid bound to DataSet1, loading them when
' the form opens and saving grid edits through the table adapter on the Update button and again on
' close. Clicking column 4 of a row deletes that bill straight in the database by the id in column
' 0, then refills the table. Clicking column 2 opens a date dialog and writes the picked day into
' the cell.
Imports System.Data.SqlServerCe
Public Class onetimebills1
    ''' <summary>
    ''' Deletes in the database without touching DataSet1, so callers must refill the table
    ''' afterwards for the grid to match; an id with no row deletes nothing.
    ''' </summary>
    Sub deletecol1(ByVal id As Integer)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from billesotf1 where id=" & id
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' If the save fails, only a message is shown and the form still closes, so those edits are not
    ''' kept.
    ''' </summary>
    Private Sub onetimebills1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Billesotf1TableAdapter.Update(DataSet1.billesotf1)
            Billesotf1TableAdapter.Fill(DataSet1.billesotf1)
        Catch ex As Exception
            MsgBox("Error updating bills", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub onetimebills1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Billesotf1TableAdapter.Fill(DataSet1.billesotf1)
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' RowIndex is -1 for a header click, so the check limits the delete to data rows.
            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
                ' The refill below would drop edits not yet saved with Update.
                If DataSet1.billesotf1.GetChanges() IsNot Nothing Then
                    MsgBox("Please press Update to save your changes before deleting a bill.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                ' Cells(0) holds the bill's id, whose text is converted to the Integer parameter.
                deletecol1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)

                Billesotf1TableAdapter.Fill(DataSet1.billesotf1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Only data cells in column 2 open the picker, and cancelling the dialog leaves the cell
        ' unchanged.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Taking .Date drops the time of day, so 3/5/2024 14:30 is stored as 3/5/2024.
            DataGridView1.Rows(e.RowIndex).Cells(2).Value = datetime1.DateTimePicker1.Value.Date
        End If
    End Sub

    ''' <summary>
    ''' The grid raises this when typed text can't be converted to the column's type, so the message
    ''' assumes the bad cell is a date.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox("Date must be in mm/dd/yyyy format", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try
            Billesotf1TableAdapter.Update(DataSet1.billesotf1)
            ' Refilling after Update reloads the rows so the grid shows what the database now
            ' holds.
            Billesotf1TableAdapter.Fill(DataSet1.billesotf1)
            MsgBox("Bill details updated", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Error updating bills", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

End Class
