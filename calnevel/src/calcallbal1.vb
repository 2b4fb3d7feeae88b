' Rolls each account's stored balance forward to today. updateaccts reads every tbalances1 row,
' sets acctid1, and calls calc1, which puts the sums of tr1 credits and amounts into the shared
' fields tcredit1 and texpense1. The new balance is the stored balance plus credits minus
' expenses, and its date becomes today. Each helper opens its own connection.
Imports System.Data.SqlServerCe
Public Class calcallbal1
    Public texpense1, tcredit1 As Double
    Public acctid1 As String
    ''' <summary>
    ''' Dates are inclusive at both ends. A NULL sum (no rows) leaves the total at 0.
    ''' </summary>
    Sub calc1(ByVal dt1 As Date, ByVal dt2 As Date)
        Dim con1 As New SqlCeConnection
        texpense1 = 0
        tcredit1 = 0
        con1.ConnectionString = My.Settings.Test11ConnectionString()
        con1.Open()

        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        cmd1.CommandText = "Select round(sum(credit1),2) as credit FROM TR1 WHERE DATE BETWEEN '" & dt1 & "' and '" & dt2 & "' and accounts1=@p0"
        ' acctid1 must be set before calling; a Nothing value is bound as "".
        cmd1.Parameters.AddWithValue("@p0", If(acctid1, ""))
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
        While dr1.Read
            Try
                ' A NULL sum turns into "" through ToString, the conversion throws, and the total
                ' stays 0.
                tcredit1 = Convert.ToDouble(dr1.GetValue(0).ToString)
            Catch ex As Exception
                tcredit1 = 0
            End Try


        End While
        dr1.Close()
        cmd1.CommandText = "Select round(sum(amount),2) as amount FROM TR1 WHERE DATE BETWEEN '" & dt1 & "' and '" & dt2 & "' and accounts1=@p0"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            Try
                texpense1 = Convert.ToDouble(dr1.GetValue(0).ToString)
            Catch ex As Exception
                texpense1 = 0
            End Try

        End While
        dr1.Close()
        con1.Close()

    End Sub

    Sub updateaccts()
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString()
        con1.Open()

        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        cmd1.CommandText = "Select name1,balance,date1 from tbalances1"
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
        While dr1.Read
            acctid1 = dr1.GetValue(0).ToString
            ' The range starts the day after the stored date, so rows on the date the balance was
            ' last set are not counted again.
            calc1(dr1.GetDateTime(2).Date.AddDays(1), Now())
            Dim amt1 As Double
            ' For example, a stored balance of 100 with credits of 40 and expenses of 15 gives
            ' 125.
            amt1 = Convert.ToDouble(dr1.GetValue(1).ToString) + tcredit1 - texpense1
            insertdata1("update tbalances1 set balance='" & amt1 & "',date1='" & Now.Date & "' where name1=@p0", dr1.GetValue(0).ToString)

        End While
        dr1.Close()
        con1.Close()

    End Sub

    Public Sub insertdata1(ByVal str1 As String)
        Dim cmd1 As New SqlCeCommand
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString()
        con1.Open()

        cmd1.Connection = con1
        cmd1.CommandText = str1
        cmd1.ExecuteNonQuery()
        con1.Close()
    End Sub

    Private Sub insertdata1(ByVal str1 As String, ByVal ParamArray values() As Object)
        Dim cmd1 As New SqlCeCommand
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString()
        con1.Open()

        cmd1.Connection = con1
        cmd1.CommandText = str1
        For i As Integer = 0 To values.Length - 1
            cmd1.Parameters.AddWithValue("@p" & i, values(i))
        Next
        cmd1.ExecuteNonQuery()
        con1.Close()
    End Sub
End Class
