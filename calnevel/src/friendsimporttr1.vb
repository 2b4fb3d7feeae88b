Imports System.Data.SqlServerCe
''' <summary>
''' Step 2 of the buddy split from the register: each ticked tr1 transaction is split equally
''' between me and the ticked buddies. Per buddy it becomes a friendstr1 row with the vendor in
''' payee and the buddy in description (so it shows in friendstr11): an expense I paid is an amount
''' I receive from each buddy, a credit I got is an amount I owe each buddy.
''' </summary>
Public Class friendsimporttr1

    Private Sub friendsimporttr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each n As String In friendsall1.getfriends1()
            CheckedListBox1.Items.Add(n)
        Next
        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, "Select id,payee as Vendor,category as Category,date as Date,amount as Expense,credit1 as Credit from tr1 order by date")
        DataGridView1.Columns("id").Visible = False
        For i As Integer = 1 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).ReadOnly = True
        Next
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox("Please select a buddy. Buddies are added in Buddy Split > My Buddy.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        DataGridView1.EndEdit()
        ' Me and every ticked buddy pay an equal share.
        Dim people1 As Integer = CheckedListBox1.CheckedItems.Count + 1
        Dim cnt1 As Integer = 0
        Try
            Using con As New SqlCeConnection
                con.ConnectionString = My.Settings.Test11ConnectionString
                con.Open()
                For Each r As DataGridViewRow In DataGridView1.Rows
                    If CBool(r.Cells(0).Value) Then
                        Dim exp1 As Double = If(IsDBNull(r.Cells("Expense").Value), 0, CDbl(r.Cells("Expense").Value))
                        Dim cr1 As Double = If(IsDBNull(r.Cells("Credit").Value), 0, CDbl(r.Cells("Credit").Value))
                        For Each buddy1 As String In CheckedListBox1.CheckedItems
                            Dim cmd As New SqlCeCommand
                            cmd.Connection = con
                            cmd.CommandText = "Insert into friendstr1(payee,date,amount,credit1,description) values(@payee,@date,@amount,@credit1,@description)"
                            cmd.Parameters.AddWithValue("@payee", r.Cells("Vendor").Value)
                            cmd.Parameters.AddWithValue("@date", r.Cells("Date").Value)
                            cmd.Parameters.AddWithValue("@amount", Math.Round(cr1 / people1, 2))
                            cmd.Parameters.AddWithValue("@credit1", Math.Round(exp1 / people1, 2))
                            cmd.Parameters.AddWithValue("@description", buddy1)
                            cmd.ExecuteNonQuery()
                        Next
                        r.Cells(0).Value = False
                        cnt1 += 1
                    End If
                Next
                con.Close()
            End Using
        Catch ex As Exception
            MsgBox("Error importing transactions", MsgBoxStyle.Information, "Information")
            Exit Sub
        End Try
        If cnt1 = 0 Then
            MsgBox("Please select the transactions to import.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Label2.Text = cnt1 & " transactions split with " & (people1 - 1) & " buddies"
    End Sub
End Class
