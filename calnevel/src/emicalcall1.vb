''' <summary>
''' EMI (equal monthly instalment) of a loan: EMI = P * i * (1 + i)^n / ((1 + i)^n - 1), with i the
''' monthly rate (annual % / 1200) and n the months. At a zero rate the loan is simply split into n parts.
''' </summary>
Public Class emicalcall1

    Public Shared Function getemi1(ByVal amount1 As Double, ByVal rate1 As Double, ByVal months1 As Integer) As Double
        Dim i As Double = rate1 / 1200
        If i = 0 Then
            Return amount1 / months1
        End If
        Return amount1 * i * (1 + i) ^ months1 / ((1 + i) ^ months1 - 1)
    End Function

    Sub calcemi1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Then
            MsgBox("Please enter loan amount, interest rate and number of months as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = CInt(TextBox3.Text)
        If months1 < 1 Then
            MsgBox("Number of months must be at least 1.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim emi1 As Double = getemi1(CDbl(TextBox1.Text), CDbl(TextBox2.Text), months1)
        Label4.Text = "Monthly EMI: " & Format(emi1, "#,##0.00")
        Label5.Text = "Total payment: " & Format(emi1 * months1, "#,##0.00")
        Label6.Text = "Total interest: " & Format(emi1 * months1 - CDbl(TextBox1.Text), "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcemi1()
    End Sub
End Class
