''' <summary>
''' My Savings Calculator: what a monthly saving grows to, with interest compounded monthly and each saving
''' made at the end of the month: A * ((1 + i)^n - 1) / i, or A * n at a zero rate.
''' </summary>
Public Class savingsform1

    Public Shared Function getsavings1(ByVal monthly1 As Double, ByVal rate1 As Double, ByVal months1 As Integer) As Double
        Dim i As Double = rate1 / 1200
        If i = 0 Then
            Return monthly1 * months1
        End If
        Return monthly1 * ((1 + i) ^ months1 - 1) / i
    End Function

    Sub calcsavings1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Then
            MsgBox("Please enter monthly saving, interest rate and number of months as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = CInt(TextBox3.Text)
        If months1 < 1 Then
            MsgBox("Number of months must be at least 1.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim total1 As Double = getsavings1(CDbl(TextBox1.Text), CDbl(TextBox2.Text), months1)
        Label4.Text = "Total savings: " & Format(total1, "#,##0.00")
        Label5.Text = "Amount I save: " & Format(CDbl(TextBox1.Text) * months1, "#,##0.00")
        Label6.Text = "Interest earned: " & Format(total1 - CDbl(TextBox1.Text) * months1, "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcsavings1()
    End Sub
End Class
