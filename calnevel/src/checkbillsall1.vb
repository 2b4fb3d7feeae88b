Option Strict On
Imports System.Data.SqlServerCe

''' <summary>
''' Counting runs in the constructor, so creating an instance is enough to show the due-bills
''' message.
''' </summary>
Public Class checkbillsall1
    Function checkbillsotf1() As Integer
        Dim astr1 As String = Now.Date.Month & "/" & Now.Date.Day & "/" & Now.Date.Year
        Dim mq1 As Integer = 0


        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim ssq1 As New SqlCeCommand
            ssq1.Connection = con
            ssq1.CommandText = "Select payee from billesotf1 where billdate between @d1 and @d2"
            ssq1.Parameters.AddWithValue("@d1", Now.Date)
            ' The upper bound keeps the current time of day. At 10:00 on the 5th, the range
            ' runs from the 5th 00:00 to the 8th 10:00.
            ssq1.Parameters.AddWithValue("@d2", Now.AddDays(3))
            Dim din As SqlCeDataReader = ssq1.ExecuteReader
            Do While din.Read
                mq1 += 1

            Loop
            din.Close()

        End Using
        Return mq1
    End Function
    Function checkrbills1() As Integer
        Dim astr1 As String = Now.Date.Month & "/" & Now.Date.Day & "/" & Now.Date.Year
        Dim mq1 As Integer = 0

        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim ssq1 As New SqlCeCommand
            ssq1.Connection = con
            ' Recurring bills store only a day of the month, so the window is compared by day
            ' number.
            Dim dayfrom As Integer = Now.Date.Day
            Dim dayto As Integer = Now.AddDays(3).Day
            ' Near month end the window wraps and dayto is smaller. From day 30 to day 2, the
            ' OR form matches days 30, 31, 1 and 2.
            If dayto >= dayfrom Then
                ssq1.CommandText = "Select payee from billsr1 where day between @d1 and @d2"
            Else
                ssq1.CommandText = "Select payee from billsr1 where day >= @d1 or day <= @d2"
            End If
            ssq1.Parameters.AddWithValue("@d1", dayfrom)
            ssq1.Parameters.AddWithValue("@d2", dayto)
            Dim din As SqlCeDataReader = ssq1.ExecuteReader
            Do While din.Read
                mq1 += 1

            Loop
            din.Close()

        End Using

        Return mq1
    End Function
    Sub New()

        Dim jh1 As Integer = 0
        Dim jh2 As Integer = 0
        jh1 = checkbillsotf1()
        jh2 = checkrbills1()
        ' No message is shown when both counts are zero. The three branches exclude each
        ' other, so exactly one sentence is appended.
        If (jh1 + jh2) > 0 Then
            Dim astr1 As String = "You have "
            If jh1 > 0 AndAlso jh2 = 0 Then
                astr1 &= jh1 & " one time bills due."

            End If
            If jh2 > 0 AndAlso jh1 = 0 Then
                astr1 &= jh2 & " recurring bills due for payment."
            End If
            If jh1 > 0 AndAlso jh2 > 0 Then
                astr1 &= jh1 & " one time bills and " & jh2 & " recurring bills due for payment."
            End If
            MsgBox(astr1, MsgBoxStyle.Information, "Information")
        End If
    End Sub
End Class
