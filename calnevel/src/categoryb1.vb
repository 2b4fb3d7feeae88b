''' <summary>
''' Lets the user edit category names and budgets in a grid bound to DataSet1.category1, then save
''' them with Category1TableAdapter. The first 20 grid rows count as defaults. Their name cell is
''' locked on load and locked again by each click handler, and they cannot be deleted. Clicking
''' column 2 on any other row deletes it through database1.deletecategory1 and then refills the
''' table. Because the refill replaces the grid's contents, deleting is refused while edits are
''' unsaved. Update checks for empty cells before writing changes back.
''' </summary>
Public Class categoryb1

    Private Sub categoryb1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Category1TableAdapter.Fill(Me.DataSet1.category1)
        Try
            ' Rows 0 to 19 are the default categories. With fewer than 20 rows, Rows(intR) throws
            ' at the first missing index, the remaining iterations are skipped and the exception
            ' text is shown.
            For intR As Integer = 0 To 19
                DataGridView1.Rows(intR).Cells(0).ReadOnly = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            For intR As Integer = 0 To 2
                ' Sorting would reorder rows, and the RowIndex < 20 tests elsewhere depend on row
                ' position. Failures, such as having fewer than three columns, are ignored.
                DataGridView1.Columns(intR).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intr, intc As Integer
        Try
            ' RowCount - 2 leaves out the grid's last row, the blank entry row. Only columns 0 and
            ' 1, category and budget, are checked. A cell whose Value is Nothing throws on
            ' ToString, and the empty Catch then ends the check and continues to Update.
            For intr = 0 To DataGridView1.RowCount - 2
                For intc = 0 To 1
                    If DataGridView1.Rows(intr).Cells(intc).Value.ToString = "" Then
                        MsgBox("Category or budget should not be empty.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
        Try
            ' Writes added, changed and deleted rows to the database. Any failure here, such as an
            ' invalid budget value, shows the generic message instead of the exception.
            Category1TableAdapter.Update(DataSet1.category1)
            MsgBox("Category and Budget updated", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Please set valid category and budget.", MsgBoxStyle.Information, "Information")
        End Try

    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' Column 2 acts as the delete control. RowIndex >= 0 excludes the header row, which
            ' reports -1.
            If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
                If e.RowIndex < 20 Then
                    MsgBox("Default categories cannot be deleted.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                ElseIf DataSet1.category1.GetChanges() IsNot Nothing Then
                    ' The refill below would drop edits not yet saved with Update.
                    MsgBox("Please press Update to save your changes before deleting a category.", MsgBoxStyle.Information, "Information")
                Else
                    Dim db1 As New database1
                    ' The row is identified by its category text in cell 0. Refilling afterwards
                    ' rebuilds the grid from the table, so the deleted row disappears.
                    db1.deletecategory1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
                    Category1TableAdapter.Fill(DataSet1.category1)
                End If
            End If
            ' A header click gives RowIndex -1, so Rows(-1) throws and the empty Catch absorbs it.
            If e.ColumnIndex = 0 AndAlso e.RowIndex < 20 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            If e.ColumnIndex = 0 AndAlso e.RowIndex < 20 AndAlso e.RowIndex >= 0 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Try
            If e.ColumnIndex = 0 AndAlso e.RowIndex < 20 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Try
            If e.ColumnIndex = 0 AndAlso e.RowIndex < 20 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        Try
            If e.ColumnIndex = 0 AndAlso e.RowIndex < 20 AndAlso e.RowIndex >= 0 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Raised when a typed value cannot be parsed, for example "abc" in the budget cell.
        MsgBox("Please update category and budget. Budget should be a number.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closing a VB default form instance disposes it, so the next reference creates a new
            ' form. Show therefore always opens a fresh copy as a child of MDIParent1.
            rulesall1.Close()
        Catch ex As Exception
        End Try
        rulesall1.MdiParent = MDIParent1
        rulesall1.Show()
    End Sub
End Class
