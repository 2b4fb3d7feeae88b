Imports System.Data.SqlServerCe
''' <summary>
''' The tr11 sibling of transall1: lists the planned (future) transactions that financial1,
''' insertsalaryall1 and lifep1 add, and saves edits and deletes back to tr11.
''' </summary>
Public Class transall11
    Friend tr11 As DataTable
    Private da1 As SqlCeDataAdapter

    Private Sub transall11_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' As in transall1, pending grid edits are saved when the window closes.
        Try
            da1.Update(tr11)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub transall11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill1()
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For k As Integer = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = False
            Next k
        End If
    End Sub

    ''' <summary>
    ''' Reads tr11 by date into typed columns, so edits are checked as dates and numbers.
    ''' </summary>
    Public Sub fill1()
        tr11 = New DataTable
        tr11.Columns.Add("id", GetType(Long))
        tr11.Columns.Add("payee", GetType(String))
        tr11.Columns.Add("category", GetType(String))
        tr11.Columns.Add("description", GetType(String))
        tr11.Columns.Add("date", GetType(Date))
        tr11.Columns.Add("amount", GetType(Double))
        tr11.Columns.Add("credit1", GetType(Double))
        tr11.Columns.Add("link", GetType(String))
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        da1 = New SqlCeDataAdapter("SELECT id, payee, category, description, date, amount, credit1, link FROM tr11 ORDER BY date", con1)
        Dim cb1 As New SqlCeCommandBuilder(da1)
        da1.Fill(tr11)
        DataGridView1.DataSource = tr11
    End Sub

    Public Sub update1()
        DataGridView1.EndEdit()
        da1.Update(tr11)
    End Sub

    Public Sub deletecol1(ByVal id As Long)
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim com As New SqlCeCommand
            com.Connection = con
            com.CommandText = "delete from tr11 where id=@id"
            com.Parameters.AddWithValue("@id", id)
            com.ExecuteNonQuery()
            con.Close()
        End Using
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            update1()
            MsgBox("Future transactions updated", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' Column 8 is the Delete button and 0 the hidden id. Other unsaved edits are saved
            ' first so the refill does not drop them.
            If e.ColumnIndex = 8 AndAlso e.RowIndex >= 0 Then
                update1()
                deletecol1(CLng(DataGridView1.Rows(e.RowIndex).Cells(0).Value))
                fill1()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' The typed text is dropped before the message opens, so the focus change of the message
        ' box does not commit the same text again and raise this event once more.
        e.Cancel = False
        DataGridView1.CancelEdit()
        MsgBox("Date must be in mm/dd/yyyy format. Expense and Credit must be numerical.", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            financial1.Close()
        Catch ex As Exception

        End Try
        financial1.MdiParent = MDIParent1
        financial1.Show()
    End Sub
End Class
