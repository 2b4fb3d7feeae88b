Imports System.Data.SqlServerCe
''' <summary>
''' Shows one expense report: expenser1 lists the reports and copies the chosen report's linked
''' transactions into temptblerep1, which the grid shows with the report's totals below.
''' </summary>
Public Class viewetr1

    Private Sub viewetr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rep1 As New expenser1
        rep1.loadcombo1(ComboBox1)
        ' Lite edition: the combo has already been filled at this point. The message is shown, and
        ' then each direct child control of the form is disabled, ComboBox1 included, so no report
        ' can be picked.
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Any error from building the report is shown in a message rather than thrown, so the
            ' form stays open and another report can be chosen.
            showreport1(ComboBox1.Text)
        Catch ex As Exception
            MsgBox("Error loading report" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Sub showreport1(ByVal report1 As String)
        Dim rep1 As New expenser1
        ' This must run before the grid and total queries, since both read temptblerep1, which
        ' loadreports fills for report1.
        rep1.loadreports(report1)
        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, "Select name1 as Report,payee as Vendor,category as Category,date as Date,amount as Expense,credit1 as Credit from temptblerep1 order by date")
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "Select coalesce(sum(amount),0),coalesce(sum(credit1),0) from temptblerep1"
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then
                Label2.Text = "Total Expense: " & Convert.ToDouble(dr.GetValue(0)).ToString("0.00") & "    Total Credit: " & Convert.ToDouble(dr.GetValue(1)).ToString("0.00")
            End If
            dr.Close()
            con.Close()
        End Using
    End Sub
End Class
