' Rebuilds the rules1 and tax1 lookup tables from tr1, the transaction table. rules1 pairs each
' payee with a category, and tax1 pairs each payee with a description. Each method empties its
' target table, then reads distinct pairs with non-blank values on one connection. It inserts each
' pair through a parameterized command on a second connection. The two methods share no state and
' can be called in either order.
Imports System.Data.SqlServerCe
Public Class changetax1
    Public Sub loadtrrules1()
        Dim failed1 As Integer = 0
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        ' Inserts run on this second connection while the reader keeps con1 busy.
        Dim con2 As New SqlCeConnection
        con2.ConnectionString = My.Settings.Test11ConnectionString
        con2.Open()
        Dim cmd2 As New SqlCeCommand
        cmd2.Connection = con2
        ' The delete runs before the read, so the table ends up holding only pairs currently in
        ' tr1. DISTINCT applies to the pair, not the payee alone. A payee seen with two categories
        ' yields two rule rows.
        cmd2.CommandText = "delete from rules1"
        cmd2.ExecuteNonQuery()
        cmd1.CommandText = "Select distinct payee, category from tr1 where category is not null and category <> ''"
        Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader
        While reader1.Read
            Try
                cmd2.CommandText = "Insert into rules1 (payee,category) values(@payee,@category)"
                ' Clearing the parameters on each pass keeps @payee and @category from piling up
                ' as duplicates on the reused command.
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@payee", reader1.GetValue(0).ToString)
                cmd2.Parameters.AddWithValue("@category", reader1.GetValue(1).ToString)
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed insert is skipped and counted in failed1, and the loop moves on to the
                ' next pair.
                failed1 = failed1 + 1
            End Try
        End While
        reader1.Close()
        con1.Close()
        con2.Close()
    End Sub

    Public Sub loadtrtax1()
        Dim failed1 As Integer = 0
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        Dim con2 As New SqlCeConnection
        con2.ConnectionString = My.Settings.Test11ConnectionString
        con2.Open()
        Dim cmd2 As New SqlCeCommand
        cmd2.Connection = con2
        cmd2.CommandText = "delete from tax1"
        cmd2.ExecuteNonQuery()
        ' The description column from tr1 is stored in tax1's tax column.
        cmd1.CommandText = "Select distinct payee, description from tr1 where description is not null and description <> ''"
        Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader
        While reader1.Read
            Try
                cmd2.CommandText = "Insert into tax1 (payee,tax) values(@payee,@tax)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@payee", reader1.GetValue(0).ToString)
                cmd2.Parameters.AddWithValue("@tax", reader1.GetValue(1).ToString)
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                failed1 = failed1 + 1
            End Try
        End While
        ' The reader is closed before con1, the connection it occupies. Then both connections are
        ' released.
        reader1.Close()
        con1.Close()
        con2.Close()
    End Sub
End Class
