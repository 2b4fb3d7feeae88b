Imports System.Data.SqlServerCe
''' <summary>
''' Links register transactions (tr1) to a capital asset: each ticked row is copied into
''' tblassetstr1 under the asset's name (vendor, date, expense and credit).
''' </summary>
Public Class assetstr1

    Private Sub assetstr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = "Select name1 from tblassets1 order by name1"
            Dim dr As SqlCeDataReader = cmd1.ExecuteReader
            While dr.Read
                ComboBox1.Items.Add(dr.GetValue(0).ToString)
            End While
            dr.Close()
            cn.Close()
        End Using
        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, "Select id,payee as Vendor,category as Category,date as Date,amount as Expense,credit1 as Credit from tr1 order by date")
        DataGridView1.Columns("id").Visible = False
        For i As Integer = 1 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).ReadOnly = True
        Next
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select an asset.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        DataGridView1.EndEdit()
        Dim cnt1 As Integer = 0
        Try
            Using cn As New SqlCeConnection
                cn.ConnectionString = My.Settings.Test11ConnectionString
                cn.Open()
                For Each r As DataGridViewRow In DataGridView1.Rows
                    If CBool(r.Cells(0).Value) Then
                        Dim cmd1 As New SqlCeCommand
                        cmd1.Connection = cn
                        cmd1.CommandText = "Insert into tblassetstr1(assetname1,payee,date,amount,credit1) values(@asset,@payee,@date,@amount,@credit1)"
                        cmd1.Parameters.AddWithValue("@asset", ComboBox1.Text)
                        cmd1.Parameters.AddWithValue("@payee", r.Cells("Vendor").Value)
                        cmd1.Parameters.AddWithValue("@date", r.Cells("Date").Value)
                        cmd1.Parameters.AddWithValue("@amount", r.Cells("Expense").Value)
                        cmd1.Parameters.AddWithValue("@credit1", r.Cells("Credit").Value)
                        cmd1.ExecuteNonQuery()
                        r.Cells(0).Value = False
                        cnt1 += 1
                    End If
                Next
                cn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Error linking transactions", MsgBoxStyle.Information, "Information")
            Exit Sub
        End Try
        If cnt1 = 0 Then
            MsgBox("Please select the transactions to link.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Label2.Text = cnt1 & " transactions linked to " & ComboBox1.Text
    End Sub
End Class
