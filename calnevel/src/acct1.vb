Imports System.Data.SqlServerCe
''' <summary>
''' Deletes an account by its name (tbalances1.name1, the key the account screens pass). The
''' account's transactions stay in tr1; they can be moved to another account in View or Edit
''' Transactions.
''' </summary>
Public Class acct1
    Public Sub deletecolact1(ByVal name1 As String)
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Delete from tbalances1 where name1=@name1"
            cmd1.Parameters.AddWithValue("@name1", name1)
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
        Dim acc1 As New classacc1
        acc1.loadaccounts()
    End Sub
End Class
