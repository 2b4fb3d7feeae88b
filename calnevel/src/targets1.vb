Imports System.Data.SqlServerCe
''' <summary>
''' My Target Investment: the monthly investment that grows to the target in the given months (the target
''' divided by what a saving of 1 a month grows to), and how much the planned transactions (tr11) of the same
''' months save, credits less expenses.
''' </summary>
Public Class targets1

    ''' <summary>
    ''' Adds up the planned transactions in tr11 dated from dt1 to dt2, with both ends included by
    ''' BETWEEN, as total credits less total expenses. The query returns one aggregate row. Its sums
    ''' are NULL when no row matches, and the IsDBNull checks then leave 0 in place. For example,
    ''' credits of 500 and expenses of 300 give 200, and expenses of 300 with no credits give -300.
    ''' </summary>
    Public Shared Function getplanned1(ByVal dt1 As Date, ByVal dt2 As Date) As Double
        Dim total1 As Double = 0
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "select sum(credit1), sum(amount) from tr11 where date between @dt1 and @dt2"
            cmd.Parameters.AddWithValue("@dt1", dt1)
            cmd.Parameters.AddWithValue("@dt2", dt2)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            While dr.Read
                If Not dr.IsDBNull(0) Then total1 = Convert.ToDouble(dr.GetValue(0))
                If Not dr.IsDBNull(1) Then total1 = total1 - Convert.ToDouble(dr.GetValue(1))
            End While
            dr.Close()
            con.Close()
        End Using
        Return total1
    End Function

    ''' <summary>
    ''' Checks all three fields before converting any of them. CInt rounds a fractional month count
    ''' (2.4 becomes 2), and counts below 1 stop here before they reach getsavings1 and AddMonths.
    ''' </summary>
    Sub calctarget1()
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Then
            MsgBox("Please enter target amount, expected return and number of months as numbers.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim months1 As Integer = CInt(TextBox3.Text)
        If months1 < 1 Then
            MsgBox("Number of months must be at least 1.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' Divides the target by what a saving of 1 a month grows to at this return. For example,
        ' if getsavings1 returned 12.5, a target of 10000 would need 800.00 a month.
        Dim invest1 As Double = CDbl(TextBox1.Text) / savingsform1.getsavings1(1, CDbl(TextBox2.Text), months1)
        Label4.Text = "Invest every month: " & Format(invest1, "#,##0.00")
        ' The planned window runs from today to the same day months1 months ahead, so it covers
        ' the same span the target uses.
        Label5.Text = "My planned transactions will save: " & Format(getplanned1(Date.Now.Date, Date.Now.Date.AddMonths(months1)), "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calctarget1()
    End Sub

    Private Sub targets1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox3.Text = "12"
        ' Fills in the 12-month figure on opening, before any calculation, matching the default
        ' month count set just above.
        Label5.Text = "My planned transactions will save: " & Format(getplanned1(Date.Now.Date, Date.Now.Date.AddMonths(12)), "#,##0.00")
    End Sub
End Class
