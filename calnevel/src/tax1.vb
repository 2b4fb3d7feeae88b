''' <summary>
''' Edits the tax table through a data-bound grid. Loading fills DataSet1.tax, and saving first
''' checks that the first two cells of each entered row are non-empty, then writes all pending
''' changes. Clicking the third column passes the row's first cell value to database1.deletetax1 and
''' then refills the grid. A link shows taxr1 as a child of MDIParent1.
''' </summary>
Public Class tax1

    Private Sub tax1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TaxTableAdapter.Fill(Me.DataSet1.tax)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim i As Integer
            ' Count - 2 stops before the last row, which is the grid's blank entry row when adding
            ' rows is allowed.
            For i = 0 To DataGridView1.Rows.Count - 2
                Dim j As Integer
                For j = 0 To 1
                    ' Any exception in this loop falls into the empty Catch, so control still
                    ' reaches the save.
                    If DataGridView1.Rows(i).Cells(j).Value.ToString = "" Then
                        MsgBox("Please enter a valid tax provision and description.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                Next j
            Next i
        Catch ex As Exception

        End Try


        Try
            ' Update sends every insert, edit and deletion pending in DataSet1.tax, and any
            ' failure shows one generic message.
            TaxTableAdapter.Update(Me.DataSet1.tax)
            MsgBox("Tax details updated", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Please set valid tax categories.", MsgBoxStyle.Information, "Information")
        End Try


    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex is -1 for header clicks, so those are ignored, as are rows with no first-column
        ' value.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 AndAlso DataGridView1.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            Dim db1 As New database1
            db1.deletetax1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
            ' Refilling makes the grid show the database's state after the call.
            TaxTableAdapter.Fill(Me.DataSet1.tax)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closes any open taxr1 first, ignoring errors, before showing it under the MDI
            ' parent.
            taxr1.Close()
        Catch EX As Exception
        End Try
        taxr1.MdiParent = MDIParent1
        taxr1.Show()
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox("Please enter a valid tax provision and description.", MsgBoxStyle.Information, "Information")
        ' Blanking the cell discards the value the grid could not accept.
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
        e.Cancel = False
    End Sub
End Class
