''' <summary>
''' Step 2 of the buddy split: adds a transaction with a buddy (amount I owe, amount I receive) to
''' friendstr1. Rows added here leave description empty; the grid shows them.
''' </summary>
Public Class friendstradd1

    Private Sub friendstradd1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The buddy list comes from friendsall1 through its shared getfriends1.
        For Each n As String In friendsall1.getfriends1()
            ComboBox1.Items.Add(n)
        Next
        Me.Friendstr1TableAdapter.Fill(Me.DataSet1.friendstr1)
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select a buddy. Buddies are added in Buddy Split > My Buddy.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' A blank amount counts as 0.
        If (TextBox1.Text.Trim <> "" AndAlso Not IsNumeric(TextBox1.Text)) OrElse (TextBox2.Text.Trim <> "" AndAlso Not IsNumeric(TextBox2.Text)) Then
            MsgBox("Amount must be numeric.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' CDbl runs only after the IsNumeric check above has passed for each non-blank box.
        Dim owe1 As Double = If(TextBox1.Text.Trim = "", 0, CDbl(TextBox1.Text))
        Dim rec1 As Double = If(TextBox2.Text.Trim = "", 0, CDbl(TextBox2.Text))
        ' Both amounts at zero are rejected. Negative amounts pass this check.
        If owe1 = 0 AndAlso rec1 = 0 Then
            MsgBox("Please enter the amount you owe or the amount you will receive.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            Dim r As DataRow = Me.DataSet1.friendstr1.NewRow()
            ' Unlike the register import, the buddy's name goes into payee, not description.
            r("payee") = ComboBox1.Text
            r("date") = DateTimePicker1.Value.Date
            r("amount") = owe1
            r("credit1") = rec1
            Me.DataSet1.friendstr1.Rows.Add(r)
            Me.Friendstr1TableAdapter.Update(Me.DataSet1.friendstr1)
            ' Refilling after Update makes the grid show the rows as stored.
            Me.Friendstr1TableAdapter.Fill(Me.DataSet1.friendstr1)
            ' The boxes are cleared only on success, so a failed entry can be retried without
            ' retyping it.
            TextBox1.Text = ""
            TextBox2.Text = ""
        Catch ex As Exception
            MsgBox("Error adding transaction", MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
