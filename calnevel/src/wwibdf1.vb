''' <summary>
''' Debt Free Calculator > Months: how many monthly payments clear a debt. With i the monthly rate the count is
''' n = -ln(1 - D * i / A) / ln(1 + i), rounded up to whole months (D / A at a zero rate). A payment that does
''' not exceed the first month's interest never clears the debt.
''' </summary>
Public Class wwibdf1

    Public Shared Function getmonths1(ByVal debt1 As Double, ByVal rate1 As Double, ByVal pay1 As Double) As Integer
        Dim i As Double = rate1 / 1200
        If pay1 <= debt1 * i Or pay1 <= 0 Then
            Return -1
        End If
        Dim n As Double
        If i = 0 Then
            n = debt1 / pay1
        Else
            n = -Math.Log(1 - debt1 * i / pay1) / Math.Log(1 + i)
        End If
        ' Rounding first keeps an exact whole number of months from becoming one more through float error.
        Return CInt(Math.Ceiling(Math.Round(n, 6)))
    End Function

    Sub calcmonths1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Then
            MsgBox("Please enter total debt, interest rate and monthly payment as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = getmonths1(CDbl(TextBox1.Text), CDbl(TextBox2.Text), CDbl(TextBox3.Text))
        If months1 < 0 Then
            Label4.Text = "Months to be debt free:"
            Label5.Text = "Debt free around:"
            MsgBox("Your monthly payment does not cover the interest. You will not be debt free with this payment.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim dt1 As Date = Date.Now.Date.AddMonths(months1)
        Label4.Text = "Months to be debt free: " & months1.ToString
        Label5.Text = "Debt free around: " & dt1.Month.ToString & "/" & dt1.Day.ToString & "/" & dt1.Year.ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcmonths1()
    End Sub
End Class
