' Normalizes NULLs in two SQL Server Compact tables, securities1 and tblfam1, and turns them back
' again. checkshares1 and savefamily1 replace NULL with '' in text columns and 0 in numeric
' columns. loadsec1 and loadfamily1 run the reverse pass, setting those placeholders back to NULL.
' Each method opens its own connection from My.Settings.Test11ConnectionString and reuses one
' command for a fixed sequence of UPDATE statements. No state is shared between calls.
Imports System.Data.SqlServerCe
Public Class sharesclass1

    ''' <summary>
    ''' Each UPDATE touches only rows where that column is NULL, so running this twice changes
    ''' nothing the second time. For example, a row with qty NULL gets qty 0.
    ''' </summary>
    Sub checkshares1()
        ' No transaction wraps these statements, so if one ExecuteNonQuery throws, the updates
        ' before it stay applied; the Using block still disposes the connection.
        Using conn As New SqlCeConnection()
            Dim cmd As New SqlCeCommand()
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()

            cmd.Connection = conn

            cmd.CommandText = "update securities1 set sec1='' where sec1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set buy1=0 where buy1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set bcom1=0 where bcom1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set sale1=0 where sale1 is NULL"

            cmd.ExecuteNonQuery()
            cmd.CommandText = "update securities1 set scom1=0 where scom1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set buydate1='' where buydate1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set saledate1='' where saledate1 is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set qty=0 where qty is NULL"

            cmd.ExecuteNonQuery()


            cmd.CommandText = "update securities1 set comments='' where comments is NULL"

            cmd.ExecuteNonQuery()

            conn.Close()

        End Using

    End Sub

    ''' <summary>
    ''' Placeholders and real values cannot be told apart here. For example, a row whose qty is
    ''' genuinely 0 also becomes NULL, and so does a buy1 of 0.
    ''' </summary>
    Sub loadsec1()
        Using conn As New SqlCeConnection()
            Dim cmd As New SqlCeCommand()
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()

            cmd.Connection = conn
            cmd.CommandText = "update securities1 set sec1=NULL where sec1=''"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set buy1=NULL where buy1=0"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set bcom1=NULL where bcom1=''"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set sale1=NULL where sale1=0"

            cmd.ExecuteNonQuery()
            cmd.CommandText = "update securities1 set scom1=NULL where scom1=''"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set buydate1=NULL where buydate1=''"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set saledate1=NULL where saledate1=''"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update securities1 set qty=NULL where qty=0"

            cmd.ExecuteNonQuery()


            cmd.CommandText = "update securities1 set comments='' where comments is NULL"
            conn.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Works like checkshares1, but for the two tblfam1 columns, relationship and bdate1.
    ''' </summary>
    Sub savefamily1()
        Using conn As New SqlCeConnection()
            Dim cmd As New SqlCeCommand()
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()

            cmd.Connection = conn
            cmd.CommandText = "update tblfam1 set relationship='' where relationship is NULL"

            cmd.ExecuteNonQuery()

            cmd.CommandText = "update tblfam1 set bdate1='' where bdate1 is NULL"

            cmd.ExecuteNonQuery()

            conn.Close()
        End Using
    End Sub
    Sub loadfamily1()
        Using conn As New SqlCeConnection()
            Dim cmd As New SqlCeCommand()
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()

            cmd.Connection = conn
            cmd.CommandText = "update tblfam1 set relationship='' where relationship is NULL"


            ' The empty bdate1 strings written by savefamily1 go back to NULL here.
            cmd.CommandText = "update tblfam1 set bdate1=NULL where bdate1=''"

            cmd.ExecuteNonQuery()


            conn.Close()
        End Using
    End Sub
End Class
