' Keeps the tbletr1 grid in sync with the database through a table adapter. It loads rows on open
' and validates and saves them on Button1. Clicking the Delete column removes a row in the
' database directly and then reloads. Clicking the date column fills that cell from the datetime1
' dialog, and pending edits are saved again on close. Each save or delete is followed by Fill, so
' the grid always shows what the database holds.
Imports System.Data.SqlServerCe
Public Class expense1
    ''' <summary>
    ''' Saves unsaved grid edits on close, then refills. Any error is swallowed so the form still
    ''' closes, and the unsaved changes are dropped.
    ''' </summary>
    Private Sub expense1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Tbletr1TableAdapter.Update(DataSet1.tbletr1)
            Tbletr1TableAdapter.Fill(DataSet1.tbletr1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub expense1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Tbletr1TableAdapter.Fill(DataSet1.tbletr1)
        ' In lite edition the data is still loaded, but each control directly in Me.Controls is
        ' disabled, which leaves the form read-only.
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1

                Me.Controls.Item(i).Enabled = False

            Next
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Stops at Count - 2 to skip the trailing new-row line. With 4 visible rows, i runs 0 to
        ' 2.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            ' Columns 1 to 3 are Item, Description and Date, and column 0 is the hidden id. A
            ' database null converts to "" through ToString, so it also fails this check.
            For j As Integer = 1 To 3
                If DataGridView1.Rows(i).Cells(j).Value.ToString = "" Then
                    MsgBox("Please enter Item, Description and Date.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
            Next
        Next
        ' Update is reached only after every row passes the check. Fill then reloads the rows so
        ' that ids assigned by the database appear in the grid.
        Try
            Tbletr1TableAdapter.Update(DataSet1.tbletr1)
            Tbletr1TableAdapter.Fill(DataSet1.tbletr1)
        Catch ex As Exception
            MsgBox("Error updating reports", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Try
            ' Column 5 is the Delete button, removing the row by the hidden id in column 0. Fill
            ' clears the table first, so unsaved edits elsewhere are lost. Row -1 is the header and
            ' the new-row line has no id.
            If e.ColumnIndex = 5 AndAlso e.RowIndex >= 0 AndAlso DataGridView1.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
                Call deletecol1(CInt(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString))
                Tbletr1TableAdapter.Fill(DataSet1.tbletr1)
            End If
        Catch ex As Exception
            MsgBox("Error deleting report", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' Deletes the row in the database, not in the DataSet, so the caller must refill to drop it
    ''' from the grid. The id is an Integer, so the concatenated SQL holds only digits.
    ''' </summary>
    Sub deletecol1(ByVal id As Integer)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()

            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Delete from tbletr1 where id=" & id
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Column 3 is the date. Cancelling the dialog leaves the cell unchanged. Otherwise only
        ' the date part is stored, with the time cut to midnight.
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 Then

            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
        End If
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Handling DataError replaces the grid's default error dialog for any cell conversion
        ' failure.
        MsgBox("Please enter title and description. Date must be in mm/dd/yyyy format.", MsgBoxStyle.Information, "Information")
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closing first makes sure a fresh importtr1 window is shown under MDIParent1. An
            ' error on close, such as when it is not open, is ignored.
            importtr1.Close()
        Catch ex As Exception

        End Try
        importtr1.MdiParent = MDIParent1
        importtr1.Show()
    End Sub
End Class
