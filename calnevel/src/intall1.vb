' Four independent queries against the local SQL Server Compact database whose connection string
' comes from application settings: row counts for tbalances1 and tr1, a count of supported
' accounts with credentials, and the summed balance. Each function opens its own connection, reads
' a single result and closes it, so nothing is shared and the calls can run in any order.
Imports System.Data.SqlServerCe
Public Class intall1

    ''' <summary>
    ''' count(*) yields one row, so the loop assigns once and the function returns the table's row
    ''' count; if no row came back it would return 0.
    ''' </summary>
    Function getaccounts() As Integer
        Dim num As Integer
        Using cn As New SqlServerCe.SqlCeConnection
            Dim cmd As SqlCeCommand
            Dim dr1 As SqlCeDataReader
            ' The Using block disposes the connection even if Open or ExecuteReader throws,
            ' although the exception still reaches the caller.
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            cmd = New SqlCeCommand
            cmd.Connection = cn
            cmd.CommandText = "Select count(*) from tbalances1"
            dr1 = cmd.ExecuteReader
            While dr1.Read
                num = Convert.ToInt32(dr1.GetValue(0))
            End While
            dr1.Close()
            cn.Close()
        End Using
        Return num

    End Function
    Function gettransall1() As Integer
        Dim trans As Integer
        Using cn As New SqlServerCe.SqlCeConnection
            Dim cmd As SqlCeCommand
            Dim dr1 As SqlCeDataReader
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            cmd = New SqlCeCommand
            cmd.Connection = cn
            cmd.CommandText = "Select count(*) from tr1"
            dr1 = cmd.ExecuteReader
            While dr1.Read
                trans = Convert.ToInt32(dr1.GetValue(0))
            End While
            dr1.Close()
            cn.Close()
        End Using
        Return trans

    End Function
    ''' <summary>
    ''' Counts rows by stepping through the reader rather than using count(*), so the listed columns
    ''' are fetched but never read.
    ''' </summary>
    Function getsupportedaccounts() As Integer
        Dim num = 0
        Using cn As New SqlServerCe.SqlCeConnection
            Dim cmd As SqlCeCommand
            Dim dr1 As SqlCeDataReader
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            cmd = New SqlCeCommand
            cmd.Connection = cn
            ' The repeated supported1 test changes nothing, so a row counts only when supported1
            ' is 'Yes' and neither userid nor password is 'na'; under SQL comparison rules a NULL
            ' userid or password also excludes the row.
            cmd.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1 where ((supported1='Yes') and (userid <> 'na')) AND  (supported1='Yes' and password <> 'na')"
            dr1 = cmd.ExecuteReader

            While dr1.Read
                num = num + 1
            End While

            dr1.Close()
            cn.Close()
        End Using
        Return num
    End Function
    Function getbalanceall1() As Double
        Dim total As Double = 0
        Using cn As New SqlServerCe.SqlCeConnection
            Dim cmd As SqlCeCommand
            Dim dr1 As SqlCeDataReader
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            cmd = New SqlCeCommand
            cmd.Connection = cn
            cmd.CommandText = "Select sum(balance) from tbalances1"
            dr1 = cmd.ExecuteReader
            While dr1.Read
                If Not dr1.IsDBNull(0) Then
                    total = Convert.ToDouble(dr1.GetValue(0))
                End If
            End While
            dr1.Close()
            cn.Close()
        End Using
        Return total

    End Function

End Class
