Imports System.Data.SqlServerCe
''' <summary>
''' Step 1 of the buddy split: the buddy list (table friendsall1: name, email). The table has no
''' key, so Update writes the grid back whole.
''' </summary>
Public Class friendsall1

    ''' <summary>
    ''' The list is loaded before the lite check, so in the lite edition the buddies stay visible
    ''' but cannot be edited.
    ''' </summary>
    Private Sub friendsall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadfriends1()
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the unbound grid from friendsall1 in name order. Rows are cleared first, so reloading
    ''' after a save does not duplicate them.
    ''' </summary>
    Sub loadfriends1()
        DataGridView1.Rows.Clear()
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = "Select name,email from friendsall1 order by name"
            Dim dr As SqlCeDataReader = cmd1.ExecuteReader
            While dr.Read
                ' ToString on a DBNull gives "", so a missing e-mail shows as an empty cell.
                DataGridView1.Rows.Add(dr.GetValue(0).ToString, dr.GetValue(1).ToString)
            End While
            dr.Close()
            cn.Close()
        End Using
    End Sub

    ''' <summary>The buddy names, for the screens that pick a buddy.</summary>
    Shared Function getfriends1() As List(Of String)
        Dim l1 As New List(Of String)
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = "Select name from friendsall1 order by name"
            Dim dr As SqlCeDataReader = cmd1.ExecuteReader
            While dr.Read
                l1.Add(dr.GetValue(0).ToString)
            End While
            dr.Close()
            cn.Close()
        End Using
        Return l1
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' EndEdit commits the cell being typed in, so its value is in Cells before the blank check
        ' and the save.
        DataGridView1.EndEdit()
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Convert.ToString of an empty cell (Nothing) gives "", so an untouched name cell
            ' counts as blank. The new-row placeholder is skipped.
            If Not r.IsNewRow AndAlso Convert.ToString(r.Cells(0).Value).Trim = "" Then
                MsgBox("Please enter the name of your buddy.", MsgBoxStyle.Information, "Information")
                Exit Sub
            End If
        Next
        Try
            Using cn As New SqlCeConnection
                cn.ConnectionString = My.Settings.Test11ConnectionString
                cn.Open()
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = cn
                ' Every stored row is deleted, then each grid row except the placeholder is
                ' inserted in grid order. Duplicate names are inserted as they stand.
                cmd1.CommandText = "Delete from friendsall1"
                cmd1.ExecuteNonQuery()
                For Each r As DataGridViewRow In DataGridView1.Rows
                    If Not r.IsNewRow Then
                        Dim cmd2 As New SqlCeCommand
                        cmd2.Connection = cn
                        cmd2.CommandText = "Insert into friendsall1(name,email) values(@name,@email)"
                        ' The name is trimmed before saving but the e-mail is stored as typed.
                        cmd2.Parameters.AddWithValue("@name", Convert.ToString(r.Cells(0).Value).Trim)
                        cmd2.Parameters.AddWithValue("@email", Convert.ToString(r.Cells(1).Value))
                        cmd2.ExecuteNonQuery()
                    End If
                Next
                cn.Close()
            End Using
            ' Reloading re-sorts the grid by name and shows the trimmed names as saved.
            loadfriends1()
        Catch ex As Exception
            MsgBox("Error updating buddies", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Column 2 is the Delete button; the buddy is removed from the table at once.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 AndAlso Not DataGridView1.Rows(e.RowIndex).IsNewRow Then
            Using cn As New SqlCeConnection
                cn.ConnectionString = My.Settings.Test11ConnectionString
                cn.Open()
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = cn
                ' Matching is by name, so every stored row with that name is deleted. The grid
                ' loses only the clicked row until the next reload.
                cmd1.CommandText = "Delete from friendsall1 where name=@name"
                cmd1.Parameters.AddWithValue("@name", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(0).Value))
                cmd1.ExecuteNonQuery()
                cn.Close()
            End Using
            ' The row leaves the grid only after the delete succeeds. Unsaved edits in other rows
            ' remain in the grid.
            DataGridView1.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().getbuddysplitall1()
        help1.ShowDialog()
    End Sub
End Class
