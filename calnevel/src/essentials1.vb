Imports System.Data.SqlServerCe
Public Class essentials1

    Private Sub essentials1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rulesall1.loadvendors1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Writes the rule to the essentials1 table and marks the vendor's transactions (tr1.essentials1,
    ''' the "Essential Category" of transall1). Returns the message for the user; an empty field saves
    ''' nothing.
    ''' </summary>
    Function addrule1(ByVal payee1 As String, ByVal category1 As String) As String
        ' Trimming comes before the empty check, so a field of only spaces counts as empty and
        ' saves nothing.
        payee1 = Trim(payee1)
        category1 = Trim(category1)
        If payee1 = "" Or category1 = "" Then
            Return "Please select a vendor and Essential or Non Essential."
        End If
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            ' Removing the payee's old row first means saving the same vendor again replaces its
            ' rule rather than adding a second one.
            cmd1.CommandText = "delete from essentials1 where payee=@payee"
            cmd1.Parameters.AddWithValue("@payee", payee1)
            cmd1.ExecuteNonQuery()
            ' The @payee value added for the delete stays on the command, so the insert and the
            ' update both reuse it along with @category.
            cmd1.CommandText = "insert into essentials1 (payee,category) values(@payee,@category)"
            cmd1.Parameters.AddWithValue("@category", category1)
            cmd1.ExecuteNonQuery()
            ' Marks every tr1 row already saved for this payee.
            cmd1.CommandText = "update tr1 set essentials1=@category where payee=@payee"
            cmd1.ExecuteNonQuery()
        End Using
        Return "Transactions of " & payee1 & " are now marked " & category1 & "."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Database exceptions from addrule1 reach this handler; the input checks come back as
            ' a normal message.
            MsgBox(addrule1(ComboBox1.Text, ComboBox2.Text), MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
