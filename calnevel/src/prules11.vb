Imports System.Data.SqlServerCe
Public Class prules11

    ''' <summary>
    ''' On load, ComboBox1 gets every distinct payee from tr1 through rulesall1.loadvendors1;
    ''' because the box stays editable, a payee that has not been imported yet can still be typed
    ''' in.
    ''' </summary>
    Private Sub prules11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rulesall1.loadvendors1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Adds a row to tblprules1 for payeerulesclass1.checkpayee1 (Run vendor renaming rules).
    ''' Returns the message for the user; an empty field saves nothing.
    ''' </summary>
    Function addrule1(ByVal payee1 As String, ByVal renameto1 As String) As String
        ' Both values are trimmed before the check, so a field holding only spaces counts as empty
        ' and returns the message without touching the database.
        payee1 = Trim(payee1)
        renameto1 = Trim(renameto1)
        If payee1 = "" Or renameto1 = "" Then
            Return "All fields are required."
        End If
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            ' Nothing checks for an existing rule, so each click adds a new row to tblprules1,
            ' even for a payee that already has a rule.
            cmd1.CommandText = "insert into tblprules1 (payee,renameto) values(@payee,@renameto)"
            cmd1.Parameters.AddWithValue("@payee", payee1)
            cmd1.Parameters.AddWithValue("@renameto", renameto1)
            cmd1.ExecuteNonQuery()
        End Using
        Return "Rule added. Run vendor renaming rules to rename " & payee1 & " to " & renameto1 & "."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any exception from opening the connection or running the insert, including a bad
        ' connection string, is shown with its message instead of the success text.
        Try
            MsgBox(addrule1(ComboBox1.Text, TextBox1.Text), MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
