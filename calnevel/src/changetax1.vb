Imports System.Data.SqlServerCe
Public Class changetax1
    ''' <summary>
    ''' Rebuilds rules1 from every distinct payee and category pair in tr1 that has a non-empty
    ''' category.
    ''' </summary>
    Public Sub loadtrrules1()
        Dim failed1 As Integer = 0
        Dim connec1 As New SqlCeConnection
        connec1.ConnectionString = My.Settings.Test11ConnectionString
        connec1.Open()
        Dim cmd As New SqlCeCommand
        cmd.Connection = connec1
        ' Inserts run on this second connection while the reader keeps connec1 busy.
        Dim connec2 As New SqlCeConnection
        connec2.ConnectionString = My.Settings.Test11ConnectionString
        connec2.Open()
        Dim cmd2 As New SqlCeCommand
        cmd2.Connection = connec2
        ' Old rules are cleared before the read, so rules1 holds only rows from this pass. No
        ' transaction wraps the delete and the inserts.
        cmd2.CommandText = "delete from rules1"
        cmd2.ExecuteNonQuery()
        cmd.CommandText = "Select distinct payee, category from tr1 where category is not null and category <> ''"
        Dim readr1 As SqlCeDataReader = cmd.ExecuteReader
        While readr1.Read
            Try
                cmd2.CommandText = "Insert into rules1 (payee,category) values(@payee,@category)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@payee", readr1.GetValue(0).ToString)
                cmd2.Parameters.AddWithValue("@category", readr1.GetValue(1).ToString)
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed insert is skipped and counted in failed1, and the loop moves on to the
                ' next pair.
                failed1 = failed1 + 1
            End Try
        End While
        readr1.Close()
        connec1.Close()
        connec2.Close()
    End Sub

    ''' <summary>
    ''' Same rebuild for tax1, with the tr1 description stored in the tax column.
    ''' </summary>
    Public Sub loadtrtax1()
        Dim failed1 As Integer = 0
        Dim connec1 As New SqlCeConnection
        connec1.ConnectionString = My.Settings.Test11ConnectionString
        connec1.Open()
        Dim cmd As New SqlCeCommand
        cmd.Connection = connec1
        Dim connec2 As New SqlCeConnection
        connec2.ConnectionString = My.Settings.Test11ConnectionString
        connec2.Open()
        Dim cmd2 As New SqlCeCommand
        cmd2.Connection = connec2
        cmd2.CommandText = "delete from tax1"
        cmd2.ExecuteNonQuery()
        cmd.CommandText = "Select distinct payee, description from tr1 where description is not null and description <> ''"
        Dim readr1 As SqlCeDataReader = cmd.ExecuteReader
        While readr1.Read
            Try
                cmd2.CommandText = "Insert into tax1 (payee,tax) values(@payee,@tax)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@payee", readr1.GetValue(0).ToString)
                cmd2.Parameters.AddWithValue("@tax", readr1.GetValue(1).ToString)
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                failed1 = failed1 + 1
            End Try
        End While
        readr1.Close()
        connec1.Close()
        connec2.Close()
    End Sub
End Class
