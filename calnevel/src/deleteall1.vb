Imports System.Data.SqlServerCe
''' <summary>
''' Transactions > Delete All Transactions: after a Yes to the confirmation, every tr1 row is
''' deleted. Accounts and their stored balances are not touched.
''' </summary>
Public Class deleteall1

    Private Sub deleteall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim is1 As New intall1
        Label2.Text = "Transactions in the register: " & is1.gettransall1()
    End Sub

    Public Sub deleteall11()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Delete from tr1"
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("All your transactions will be deleted. Press yes to confirm or no to cancel.", MsgBoxStyle.YesNo, "Information") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            deleteall11()
            ' An open register is refilled, so its list empties too.
            For Each f As Form In Application.OpenForms
                If TypeOf f Is transall1 Then CType(f, transall1).Tr1TableAdapter.Fill(CType(f, transall1).DataSet1.tr1)
            Next
            MsgBox("All transactions have been deleted.", MsgBoxStyle.Information, "Information")
            Me.Close()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
