Imports System.Data.SqlServerCe
Public Class taxr1

    Private Sub taxr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TaxTableAdapter.Fill(Me.DataSet1.tax)
        rulesall1.loadvendors1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Writes the payee rule to tax1 (importrules1 puts it in new imports) and sets the tax
    ''' description of the vendor's transactions, so the rebuild of tax1 when transall1 closes keeps
    ''' it. Returns the message for the user; an empty field saves nothing.
    ''' </summary>
    Function addrule1(ByVal payee1 As String, ByVal taxp1 As String) As String
        payee1 = Trim(payee1)
        taxp1 = Trim(taxp1)
        If payee1 = "" Or taxp1 = "" Then
            Return "Please select a vendor and a tax provision."
        End If
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from tax1 where payee=@payee"
            cmd1.Parameters.AddWithValue("@payee", payee1)
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "insert into tax1 (payee,tax) values(@payee,@tax)"
            cmd1.Parameters.AddWithValue("@tax", taxp1)
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "update tr1 set description=@tax where payee=@payee"
            cmd1.ExecuteNonQuery()
        End Using
        Return "Transactions of " & payee1 & " now have the tax provision " & taxp1 & "."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            MsgBox(addrule1(ComboBox1.Text, ComboBox2.Text), MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
