''' <summary>
''' When can I afford: wcia1 does the work. With "My past transactions" ticked it averages the transactions
''' (tr1) between the two dates (onetimef1, recurringf1); otherwise it looks at the planned transactions (tr11)
''' of the next 24 months (onetimef, recurringf). The current balance starts as the sum of the account balances.
''' </summary>
Public Class cania1

    Sub calcafford1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox4.Text) Or Not IsNumeric(TextBox5.Text) Then
            MsgBox("Please enter price or down payment, current balance and savings rate as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If RadioButton2.Checked And (Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text)) Then
            MsgBox("Please enter monthly EMI and number of months as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If CheckBox1.Checked And DateDiff(DateInterval.Month, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) < 1 Then
            MsgBox("Please choose dates at least one month apart.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim afford1 As New wcia1
        afford1.srate1 = CDbl(TextBox5.Text) / 100
        If RadioButton1.Checked Then
            If CheckBox1.Checked Then
                afford1.onetimef1(CDbl(TextBox1.Text), Label6, CDbl(TextBox4.Text), DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
            Else
                afford1.onetimef(CDbl(TextBox1.Text), Label6, CDbl(TextBox4.Text))
            End If
        Else
            If CheckBox1.Checked Then
                afford1.recurringf1(CDbl(TextBox2.Text), CDbl(TextBox1.Text), CDbl(TextBox4.Text), CDbl(TextBox3.Text), Label6, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
            Else
                afford1.recurringf(CDbl(TextBox2.Text), CDbl(TextBox1.Text), CDbl(TextBox4.Text), CDbl(TextBox3.Text), Label6)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcafford1()
    End Sub

    Private Sub cania1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim afford1 As New wcia1
        afford1.getbalance1(TextBox4)
        DateTimePicker1.Value = Date.Now.Date.AddYears(-1)
        DateTimePicker2.Value = Date.Now.Date
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TextBox2.Enabled = RadioButton2.Checked
        TextBox3.Enabled = RadioButton2.Checked
    End Sub
End Class
