''' <summary>
''' Debt Free Calculator > Amount: the monthly payment that clears a debt by the chosen date. The months are
''' counted from this month to the date's month, and the payment is the EMI of the debt over those months.
''' </summary>
Public Class debtfree1

    Sub calcdebt1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Then
            MsgBox("Please enter total debt and interest rate as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = CInt(DateDiff(DateInterval.Month, Date.Now.Date, DateTimePicker1.Value.Date))
        If months1 < 1 Then
            MsgBox("Please choose a date at least one month from today.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim pay1 As Double = emicalcall1.getemi1(CDbl(TextBox1.Text), CDbl(TextBox2.Text), months1)
        Label4.Text = "Pay every month: " & Format(pay1, "#,##0.00")
        Label5.Text = "Number of months: " & months1.ToString
        Label6.Text = "Total interest: " & Format(pay1 * months1 - CDbl(TextBox1.Text), "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcdebt1()
    End Sub

    Private Sub debtfree1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Date.Now.Date.AddYears(1)
    End Sub
End Class
