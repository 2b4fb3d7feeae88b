' Counts bills due within the next three days and reports the result when the class is
' constructed. The constructor calls the one-time counter and then the recurring counter. Each
' counter opens its own connection, runs a select and counts the rows by reading them all.
' One-time bills match on full date and recurring bills on day of month.
Option Strict On
Imports System.Data.SqlServerCe

Public Class checkbillsall1
    Function checkbillsotf1() As Integer
        Dim count1 As Integer = 0


        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "Select payee from billesotf1 where billdate between @d1 and @d2"
            cmd1.Parameters.AddWithValue("@d1", Now.Date)
            ' The lower bound is midnight today, but the upper bound keeps the current time of
            ' day, so a bill dated later than now on the third day falls outside the range.
            cmd1.Parameters.AddWithValue("@d2", Now.AddDays(3))
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            Do While dr1.Read
                count1 += 1

            Loop
            dr1.Close()

        End Using
        Return count1
    End Function
    Function checkrbills1() As Integer
        Dim count1 As Integer = 0

        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            Dim dayfrom As Integer = Now.Date.Day
            Dim dayto As Integer = Now.AddDays(3).Day
            ' When the window crosses a month end the day number wraps: on the 30th of a 31-day
            ' month dayto is 2, so the OR form matches days 30–31 and 1–2 where BETWEEN would
            ' match nothing.
            If dayto >= dayfrom Then
                cmd1.CommandText = "Select payee from billsr1 where day between @d1 and @d2"
            Else
                cmd1.CommandText = "Select payee from billsr1 where day >= @d1 or day <= @d2"
            End If
            cmd1.Parameters.AddWithValue("@d1", dayfrom)
            cmd1.Parameters.AddWithValue("@d2", dayto)
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            Do While dr1.Read
                count1 += 1

            Loop
            dr1.Close()

        End Using

        Return count1
    End Function
    Sub New()

        Dim onetime1 As Integer = 0
        Dim recurring1 As Integer = 0
        onetime1 = checkbillsotf1()
        recurring1 = checkrbills1()
        ' Once the total is positive, exactly one of the three branches below adds text, so the
        ' message is never left as just "You have ".
        If (onetime1 + recurring1) > 0 Then
            Dim msg1 As String = "You have "
            If onetime1 > 0 AndAlso recurring1 = 0 Then
                msg1 &= onetime1 & " one time bills due."

            End If
            If recurring1 > 0 AndAlso onetime1 = 0 Then
                msg1 &= recurring1 & " recurring bills due for payment."
            End If
            If onetime1 > 0 AndAlso recurring1 > 0 Then
                msg1 &= onetime1 & " one time bills and " & recurring1 & " recurring bills due for payment."
            End If
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
        End If
    End Sub
End Class
