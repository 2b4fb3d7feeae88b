''' <summary>
''' A form that loads tblprules1 and tr1 into DataSet1 when it opens and shows tblprules1 in an
''' editable grid. Saving checks that no cell is blank, then pushes all grid edits through the table
''' adapter in one call. Deleting bypasses the dataset: it runs SQL through database1 and then
''' refills the table. Two links open prules12 and prules11 as MDI children.
''' </summary>
Public Class prules1

    Private Sub prules1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tr1TableAdapter.Fill(Me.DataSet1.tr1)
        Me.Tblprules1TableAdapter.Fill(Me.DataSet1.tblprules1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i, j As Integer
        ' The upper bound of Count - 2 leaves out the grid's trailing new-row line; with 3 data
        ' rows Count is 4, so i runs 0 to 2.
        For i = 0 To Me.DataGridView1.Rows.Count - 2
            For j = 0 To Me.DataGridView1.Columns.Count - 1
                If Me.DataGridView1.Rows(i).Cells(j).Value.ToString = "" Then
                    MsgBox("All fields are required.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
            Next
        Next
        Try
            ' This one call writes every pending insert, edit and delete in DataSet1.tblprules1;
            ' any failure is reported with the database message.
            Me.Tblprules1TableAdapter.Update(Me.DataSet1.tblprules1)
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Information")

        End Try

    End Sub


    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Column 3 is the Delete button column, row -1 is the header and the new-row line has no id.
        ' No confirmation is asked.
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 AndAlso Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            Dim db1 As New database1
            db1.insertdata1("Delete from tblprules1 where id=" & Convert.ToInt32(Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString))
            ' The refill is needed because the delete went straight to the database, so the
            ' dataset would still hold the removed row.
            Me.Tblprules1TableAdapter.Fill(Me.DataSet1.tblprules1)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If MsgBox("All vendors will be renamed according to rules. Continue?", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            ' Any error from Close is ignored, so the form is then attached to MDIParent1 and
            ' shown whether or not it was open.
            prules12.Close()
        Catch ex As Exception
        End Try

        prules12.MdiParent = MDIParent1
        prules12.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Same close-then-show pattern as the other link, but with no confirmation first.
        Try
            prules11.Close()
        Catch ex As Exception
        End Try

        prules11.MdiParent = MDIParent1
        prules11.Show()
    End Sub
End Class
