Imports System.Data.SqlServerCe

''' <summary>
''' Shared by the planning and report screens: the period check and a select on the working
''' database (Test11) with its values as parameters @p0, @p1, ...
''' </summary>
Public Class reportsql1

    ''' <summary>
    ''' Returns the message for a period whose end is before its start, or "" when the period is
    ''' valid. A period of one day (start = end) is valid.
    ''' </summary>
    Public Function checkperiod1(ByVal dt1 As Date, ByVal dt2 As Date) As String
        If dt2.Date < dt1.Date Then
            Return "The end date must not be before the start date."
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Runs the select and returns its rows. Period filters are written as
    ''' date >= start AND date &lt; the day after the end, so the whole end day counts whatever
    ''' time of day a transaction carries.
    ''' </summary>
    Public Function gettable1(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim tbl1 As DataTable
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                cmd1.Parameters.AddWithValue("@p" & i, values(i))
            Next
            tbl1 = database1.readtable1(cmd1)
            con.Close()
        End Using
        Return tbl1
    End Function

    ''' <summary>
    ''' Adds a planned transaction to tr11 on dt1 and then on the same day of every following month
    ''' up to and including dt2 (as lifep1.insert11: 31 Jan to 15 Mar gives 31 Jan and 28 Feb).
    ''' With dt2 = dt1 it is added once. Returns the number of rows added.
    ''' </summary>
    Public Function insertplan1(ByVal payee1 As String, ByVal category1 As String, ByVal description1 As String, ByVal amount1 As Decimal, ByVal credit1 As Decimal, ByVal link1 As String, ByVal dt1 As Date, ByVal dt2 As Date) As Integer
        Dim count1 As Integer = 0
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "insert into tr11 (payee, date, amount, credit1, category, description, link) values (@payee,@date,@amount,@credit1,@category,@description,@link)"
            For i As Integer = 0 To CInt(DateDiff(DateInterval.Month, dt1.Date, dt2.Date))
                Dim duedate As Date = dt1.Date.AddMonths(i)
                If duedate <= dt2.Date Then
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@payee", payee1)
                    cmd1.Parameters.AddWithValue("@date", duedate)
                    cmd1.Parameters.AddWithValue("@amount", amount1)
                    cmd1.Parameters.AddWithValue("@credit1", credit1)
                    cmd1.Parameters.AddWithValue("@category", category1)
                    cmd1.Parameters.AddWithValue("@description", description1)
                    cmd1.Parameters.AddWithValue("@link", link1)
                    cmd1.ExecuteNonQuery()
                    count1 = count1 + 1
                End If
            Next
            con.Close()
        End Using
        Return count1
    End Function

    ''' <summary>
    ''' A number read from the database; NULL (for example SUM over no rows) counts as 0.
    ''' </summary>
    Public Function num1(ByVal v As Object) As Double
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return Convert.ToDouble(v)
    End Function
End Class
