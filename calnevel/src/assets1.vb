''' <summary>
''' A Windows Forms window for editing the tblassets1 table through DataSet1 and its table adapter.
''' Edits are written with Update and then reloaded with Fill, both on the button and when the form
''' closes. Clicking grid column 4 deletes that row directly through database1. In lite mode, every
''' control is disabled after a notice. The link label opens assetstr1 as an MDI child.
''' </summary>
Public Class assets1

    Private Sub assets1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Update must come before Fill, or the reload would discard unsaved grid edits.
            Me.Tblassets1TableAdapter.Update(Me.DataSet1.tblassets1)
            Me.Tblassets1TableAdapter.Fill(Me.DataSet1.tblassets1)

        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub assets1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            Dim i As Integer
            ' Only direct children are disabled, but nested controls follow their disabled
            ' container.
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next
        End If
        Me.Tblassets1TableAdapter.Fill(Me.DataSet1.tblassets1)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Tblassets1TableAdapter.Update(Me.DataSet1.tblassets1)
        Me.Tblassets1TableAdapter.Fill(Me.DataSet1.tblassets1)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Column 4 acts as a delete button. The id is read from cell 0, so a new row with no id
        ' fails to convert and the empty Catch leaves the data unchanged.
        If e.ColumnIndex = 4 Then
            Try
                Dim sql1 As String = "Delete from tblassets1 where id=" & Convert.ToInt32(DataGridView1.Rows(e.RowIndex).Cells(0).Value)
                Dim db1 As New database1
                db1.insertdata1(sql1)
                ' The delete bypasses DataSet1, so Fill is needed for the grid to drop the row.
                Me.Tblassets1TableAdapter.Fill(Me.DataSet1.tblassets1)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' This same message appears for every grid data error, whatever its cause.
        MsgBox("All fields are required. Field length must be less than 100", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closing the default instance first means the form is shown fresh under MDIParent1.
            ' The Catch ignores any failure to close.
            assetstr1.Close()
        Catch ex As Exception

        End Try
        assetstr1.MdiParent = MDIParent1
        assetstr1.Show()
    End Sub
End Class
