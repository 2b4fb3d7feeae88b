' Loads the billsr1 table into a grid through a typed table adapter, deletes a row when its fourth
' column is clicked, and saves grid edits after checking every row's day value. After each delete
' or save the grid is refilled from the database so it matches the stored rows.
Imports System.Data.SqlServerCe

Public Class billsr1
    Private Sub billsr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Billsr1TableAdapter.Fill(Me.DataSet1.billsr1)

    End Sub
    ''' <summary>
    ''' Deletes straight in the database rather than through the dataset, so callers must refill the
    ''' grid afterwards, as CellClick does.
    ''' </summary>
    Sub deletecol1(ByVal id As Integer)
        Using con1 As SqlCeConnection = New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from billsr1 where id=" & id
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' Column 3 works as a delete button, and cell 0 of the clicked row holds the id. A
            ' header click (RowIndex -1) or a value that can't become an Integer throws into the
            ' empty Catch, so nothing is deleted.
            If e.ColumnIndex = 3 Then
                deletecol1(DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value.ToString())
                Me.Billsr1TableAdapter.Fill(Me.DataSet1.billsr1)

            End If
        Catch ex As Exception

        End Try



    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cell 2 of every row must convert to an integer from 0 to 31, so 32 or -1 is refused
        ' while 0 and 31 pass. The first bad or non-numeric value shows a message and leaves the
        ' sub before Update, so nothing is saved.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1

            Try


                If Convert.ToInt32(DataGridView1.Rows(i).Cells(2).Value) > 31 Then
                    MsgBox("Invalid day", MsgBoxStyle.Information, "Information")
                    Exit Sub

                End If

                If Convert.ToInt32(DataGridView1.Rows(i).Cells(2).Value) < 0 Then
                    MsgBox("Invalid day", MsgBoxStyle.Information, "Information")
                    Exit Sub

                End If

            Catch ex As Exception
                MsgBox("Invalid day", MsgBoxStyle.Information, "Information")
                Exit Sub

            End Try

        Next
        Try
            ' Update writes the dataset's pending inserts, edits and deletes through the adapter,
            ' and Fill then reloads the table.
            Me.Billsr1TableAdapter.Update(Me.DataSet1.billsr1)
            Me.Billsr1TableAdapter.Fill(Me.DataSet1.billsr1)
            MsgBox("Bill details updated", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Error updating bill details", MsgBoxStyle.Information, "Information")
        End Try

    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Every grid data error gets this one message, which treats the failing cell as the day
        ' column.
        MsgBox("Day must be in numeric format.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False
        Exit Sub


    End Sub
End Class
