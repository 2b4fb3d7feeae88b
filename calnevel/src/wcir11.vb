''' <summary>
''' My Retirement Planning (when can I retire): the savings now grow with the monthly return, a monthly saving
''' is added at the end of each month, and the first month in which they reach the amount needed is the
''' retirement date. The savings now start as the sum of the account balances.
''' </summary>
Public Class wcir11

    ''' <summary>Months until the savings reach the target: 0 when they already do, -1 when not within 50 years.</summary>
    Public Shared Function getretire1(ByVal now1 As Double, ByVal monthly1 As Double, ByVal rate1 As Double, ByVal target1 As Double) As Integer
        Dim i As Double = rate1 / 1200
        Dim bal1 As Double = now1
        For n As Integer = 0 To 600
            If bal1 >= target1 Then
                Return n
            End If
            bal1 = bal1 * (1 + i) + monthly1
        Next n
        Return -1
    End Function

    Sub calcretire1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Or Not IsNumeric(TextBox4.Text) Then
            MsgBox("Please enter savings, monthly saving, expected return and the amount you need as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = getretire1(CDbl(TextBox1.Text), CDbl(TextBox2.Text), CDbl(TextBox3.Text), CDbl(TextBox4.Text))
        If months1 < 0 Then
            Label5.Text = "You can retire around:"
            Label6.Text = "Savings at retirement:"
            MsgBox("You will not have the amount you need in the next 50 years with these savings.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim dt1 As Date = Date.Now.Date.AddMonths(months1)
        Dim bal1 As Double = CDbl(TextBox1.Text) * (1 + CDbl(TextBox3.Text) / 1200) ^ months1 + savingsform1.getsavings1(CDbl(TextBox2.Text), CDbl(TextBox3.Text), months1)
        Label5.Text = "You can retire around: " & dt1.Month.ToString & "/" & dt1.Day.ToString & "/" & dt1.Year.ToString & " (in " & months1.ToString & " months)"
        Label6.Text = "Savings at retirement: " & Format(bal1, "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calcretire1()
    End Sub

    Private Sub wcir11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = New intall1().getbalanceall1().ToString
    End Sub
End Class
