''' <summary>
''' Buddy report: who owes what. Per buddy, the amounts I owe and receive over all buddy
''' transactions and the balance (receive - owe). Rows added directly (friendstr1, empty
''' description) name the buddy in payee; rows imported from the register (friendstr11) keep the
''' vendor in payee and name the buddy in description.
''' </summary>
Public Class buddyr1

    Private Sub buddyr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
        Try
            Dim db1 As New database1
            db1.loaddgview1(DataGridView1, "Select buddy as Buddy,sum(amount) as [Amount I Owe],sum(credit1) as [Amount I Receive],sum(credit1)-sum(amount) as Balance from " & _
                "(Select payee as buddy,coalesce(amount,0) as amount,coalesce(credit1,0) as credit1 from friendstr1 where description is null or description = '' " & _
                "union all Select description,coalesce(amount,0),coalesce(credit1,0) from friendstr1 where description <> '') as b1 group by buddy order by buddy")
            DataGridView1.Columns("Balance").DefaultCellStyle.Format = "0.00"
        Catch ex As Exception
            MsgBox("Error loading report" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
