Imports System.Data.SqlServerCe
''' <summary>
''' Estimate Net Worth on a date: the account balances (intall1.getbalanceall1), the capital assets (what the
''' transactions linked to them paid less what they brought in), the fixed deposits and investments, and the
''' planned transactions (tr11) from today to that date, credits less expenses.
''' </summary>
Public Class estimated1

    Function getsum1(ByVal sql As String) As Double
        Dim total1 As Double = 0
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = sql
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            While dr.Read
                If Not dr.IsDBNull(0) Then total1 = Convert.ToDouble(dr.GetValue(0))
            End While
            dr.Close()
            con.Close()
        End Using
        Return total1
    End Function

    Sub estimate1()
        Dim bal1 As Double = New intall1().getbalanceall1()
        Dim assets1 As Double = getsum1("select sum(coalesce(amount, 0) - coalesce(credit1, 0)) from tblassetstr1")
        Dim fd1 As Double = getsum1("select sum(amount) from tblinv1")
        Dim plan1 As Double = targets1.getplanned1(Date.Now.Date, DateTimePicker1.Value.Date)
        Label1.Text = "Account balances: " & Format(bal1, "#,##0.00")
        Label2.Text = "Capital assets: " & Format(assets1, "#,##0.00")
        Label3.Text = "Fixed deposits and investments: " & Format(fd1, "#,##0.00")
        Label4.Text = "Planned credits less expenses: " & Format(plan1, "#,##0.00")
        Label5.Text = "Estimated net worth: " & Format(bal1 + assets1 + fd1 + plan1, "#,##0.00")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        estimate1()
    End Sub

    Private Sub estimated1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Date.Now.Date.AddYears(1)
        estimate1()
    End Sub
End Class
