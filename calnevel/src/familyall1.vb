' Shows the family member table in a grid bound to DataSet1.tblfam1. The user can edit rows, check
' them and save them back through the table adapter, choose birth dates in the datetime1 dialog,
' and delete a row through database1.deletefam1, after which the grid is refilled. In lite mode
' the form is disabled. A link reopens lifep1 under MDIParent1.
Imports System.Data.SqlServerCe

Public Class familyall1
    Private Sub familyall1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the form is shown as a top-level window, the link that opens lifep1 under
        ' MDIParent1 is hidden and disabled.
        If TopLevel = True Then
            LinkLabel1.Enabled = False
            LinkLabel1.Visible = False
        End If
        ' loadfamily1 runs before the table adapter fills DataSet1.tblfam1, so the grid shows the
        ' table as it stands after that call.
        Dim fam1 As New sharesclass1
        fam1.loadfamily1()
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)

        If My.Settings.lite1 = True Then 'lite version
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            Dim i As Integer
            ' Only controls placed directly on the form are disabled here, and controls inside
            ' them become unusable through their parent.
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim rowi As Integer
            Dim coli As Integer
            ' The loop stops at RowCount - 2 to skip the grid's trailing new-row line. For
            ' example, with 3 saved rows RowCount is 4, so rows 0 to 2 are checked.
            For rowi = 0 To Me.DataGridView1.RowCount - 2
                For coli = 0 To 2
                    ' The first empty name, relationship or birth date, or a birth date that
                    ' IsDate rejects, shows a message and stops the save.
                    If DataGridView1.Rows(rowi).Cells(coli).Value.ToString = "" Then
                        MsgBox("Name,relationship or birthday should not be empty.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If

                    If IsDate(DataGridView1.Rows(rowi).Cells(2).Value.ToString) = False Then
                        MsgBox("Please enter a valid birth date.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
        Try
            ' Update writes the added, changed and deleted rows of DataSet1.tblfam1 back through
            ' the table adapter.
            Me.Tblfam1TableAdapter.Update(Me.DataSet1.tblfam1)
        Catch ex As Exception
            MsgBox("All fields are required", MsgBoxStyle.Information, "Information")

        End Try

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' Column 4 is the Delete button. The row is matched by name, relationship and birth
            ' date, not by id. Row -1 is the header and the new-row line has no id.
            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 AndAlso DataGridView1.Rows(e.RowIndex).Cells(3).Value IsNot Nothing Then
                Dim db1 As New database1
                ' The date in column 2 goes through Convert.ToDateTime before matching. The refill
                ' afterwards reloads the grid so the removed row disappears.
                db1.deletefam1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString, Convert.ToDateTime(DataGridView1.Rows(e.RowIndex).Cells(2).Value))
                Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)

            End If
        Catch ex As Exception
            MsgBox("Error deleting family member", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Try

            ' Only an OK result writes the chosen date into the clicked cell, with the time part
            ' dropped by .Date.
            If e.ColumnIndex = 2 Then
                datetime1.StartPosition = FormStartPosition.CenterScreen
                If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        MsgBox("Name, Birthdate or Relationshp should not be empty" & vbCrLf & "Date must be in mm/dd/yyyy format", MsgBoxStyle.Information, "Information")
        ' Handling DataError replaces the grid's default error dialog with this message, and
        ' clearing ErrorText removes the cell's error marker.
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' lifep1 is closed first, ignoring any error, and then shown again as a child of
            ' MDIParent1.
            lifep1.Close()
        Catch ex As Exception

        End Try

        lifep1.MdiParent = MDIParent1
        lifep1.Show()

    End Sub
End Class
