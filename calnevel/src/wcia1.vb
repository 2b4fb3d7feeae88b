' Estimates when a purchase becomes affordable by projecting net cash flow from transaction tables
' in a SQL Server Compact database. calc1 and calc11 total credits and amounts over a date range
' into the shared fields tcredit1 and texpense1. The planners read those fields right after each
' call, so they only ever hold the latest range's totals. Each planner tests a price, down payment
' or instalment against srate1 times a projected balance across month offsets and writes its
' verdict to a Label. The variants ending in 1 project from a monthly average over a chosen past
' range instead of querying each window.
Imports System.Data.SqlServerCe
Public Class wcia1
    Public texpense1 As Double
    Public tcredit1 As Double
    ''' <summary>
    ''' Fraction applied to projected balances: most planners compare a cost against srate1 times
    ''' the balance, and onetimef1 scales its monthly average by 1 - srate1; nothing here assigns
    ''' it.
    ''' </summary>
    Public srate1 As Double
    Public netbalance1 As Double

    Public Sub calc1(ByVal dt1 As Date, ByVal dt2 As Date)

        Dim sqlceconnection1 As New SqlCeConnection

        Dim sqlcecommand1 As SqlCeCommand
        Dim sqlcedatareader1 As SqlCeDataReader

        texpense1 = 0.1
        tcredit1 = 0.1

        sqlceconnection1.ConnectionString = My.Settings.Test11ConnectionString
        sqlceconnection1.Open()
        sqlcecommand1 = New SqlCeCommand
        sqlcecommand1.Connection = sqlceconnection1
        sqlcecommand1.CommandText = _
        "Select round(sum(credit1),2) as credit FROM TR11 WHERE DATE BETWEEN @dt1 and @dt2"
        sqlcecommand1.Parameters.AddWithValue("@dt1", dt1)
        sqlcecommand1.Parameters.AddWithValue("@dt2", dt2)

        sqlcedatareader1 = sqlcecommand1.ExecuteReader


        While sqlcedatareader1.Read
            Try
                tcredit1 = Convert.ToDouble((sqlcedatareader1.GetValue(0)).ToString())
            Catch ex As Exception
                tcredit1 = 0.1
            End Try
        End While
        sqlcedatareader1.Close()

        ' Reuses the same command, so the @dt1 and @dt2 parameters added above still apply; the
        ' first reader is closed before this second ExecuteReader on the connection.
        sqlcecommand1.CommandText = _
        "Select round(sum(amount),2) as amount FROM TR11 WHERE DATE BETWEEN @dt1 and @dt2"

        sqlcedatareader1 = sqlcecommand1.ExecuteReader


        While sqlcedatareader1.Read
            Try
                texpense1 = Convert.ToDouble((sqlcedatareader1.GetValue(0)).ToString())
            Catch ex As Exception
                texpense1 = 0.1
            End Try
        End While
        sqlcedatareader1.Close()

        sqlceconnection1.Close()


    End Sub


    ''' <summary>
    ''' Same totals as calc1 but from table TR1 instead of TR11; only the range-based planners
    ''' recurringf1 and onetimef1 use it.
    ''' </summary>
    Public Sub calc11(ByVal dt1 As Date, ByVal dt2 As Date)

        Dim sqlceconnection1 As New SqlCeConnection

        Dim sqlcecommand1 As SqlCeCommand
        Dim sqlcedatareader1 As SqlCeDataReader

        texpense1 = 0.1
        tcredit1 = 0.1

        sqlceconnection1.ConnectionString = My.Settings.Test11ConnectionString
        sqlceconnection1.Open()
        sqlcecommand1 = New SqlCeCommand
        sqlcecommand1.Connection = sqlceconnection1
        sqlcecommand1.CommandText = _
        "Select round(sum(credit1),2) as credit FROM TR1 WHERE DATE BETWEEN @dt1 and @dt2"
        sqlcecommand1.Parameters.AddWithValue("@dt1", dt1)
        sqlcecommand1.Parameters.AddWithValue("@dt2", dt2)

        sqlcedatareader1 = sqlcecommand1.ExecuteReader


        While sqlcedatareader1.Read
            Try
                tcredit1 = Convert.ToDouble((sqlcedatareader1.GetValue(0)).ToString())
            Catch ex As Exception
                tcredit1 = 0.1
            End Try
        End While
        sqlcedatareader1.Close()

        sqlcecommand1.CommandText = _
        "Select round(sum(amount),2) as amount FROM TR1 WHERE DATE BETWEEN @dt1 and @dt2"

        sqlcedatareader1 = sqlcecommand1.ExecuteReader


        While sqlcedatareader1.Read
            Try
                texpense1 = Convert.ToDouble((sqlcedatareader1.GetValue(0)).ToString())
            Catch ex As Exception
                texpense1 = 0.1
            End Try
        End While
        sqlcedatareader1.Close()

        sqlceconnection1.Close()


    End Sub


    Public Sub onetimef(ByVal pprice1 As Double, ByVal label1 As Label, ByVal curbal1 As Double)

        Dim currdate1 As Date
        Dim enddate1 As Date
        Dim elapseddate1 As Date
        Dim flag1 As Boolean = True

        currdate1 = Date.Now.Date


        elapseddate1 = currdate1
        flag1 = False

        ' Tries windows from 24 months down to 0 (tm1 24 gives today to today) and stops at the
        ' first failure. elapseddate1 therefore ends as the shortest window in an unbroken run of
        ' passes starting at 24. E.g. if 24 through 10 pass and 9 fails, the date is today plus 10
        ' months; if 24 fails, flag1 stays False.
        For tm1 As Integer = 0 To 24

            enddate1 = currdate1.AddMonths(24 - tm1)
            calc1(currdate1, enddate1)

            ' Each pass overwrites tcredit1 and texpense1 through calc1, so the check uses records
            ' dated from today to enddate1. srate1 must be set beforehand; at 0 every positive
            ' price fails. Example: srate1 0.5, curbal1 1000, net 3000 gives 2000, so a price of
            ' 1500 passes.
            If pprice1 > srate1 * (curbal1 + tcredit1 - texpense1) Then

                Exit For

            Else

                elapseddate1 = enddate1
                flag1 = True

            End If
        Next tm1

        If flag1 Then

            ' Date text is built by hand as month/day/year, independent of the current culture.
            label1.Text = "You can afford it around " + elapseddate1.Date.Month.ToString + "/" + elapseddate1.Day.ToString + "/" + elapseddate1.Year.ToString


            MsgBox(label1.Text, vbInformation, "Information")
            label1.ForeColor = Color.Green


        Else

            label1.Text = "Your purchase is not recommended"

            MsgBox("Your purchase is not recommended based on your spending pattern.", vbInformation, "Information")
            label1.ForeColor = Color.Red

        End If


    End Sub

    Public Sub recurringf(ByVal emi1 As Double, ByVal downp1 As Double, ByVal curbal1 As Double, ByVal months As Double, ByVal label1 As Label)

        Dim currdate1 As Date
        Dim enddate1 As Date
        Dim elapseddate1 As Date
        Dim flag1 As Boolean = True
        Dim flag2 As Boolean = True
        Dim s1 As Integer

        currdate1 = Date.Now.Date


        elapseddate1 = currdate1
        flag1 = False
        s1 = 24


        ' Same descending search as onetimef but for the down payment; s1 keeps the month count of
        ' the last passing window and stays 24 if the first window already fails.
        For tm1 As Integer = 0 To 24

            enddate1 = currdate1.AddMonths(24 - tm1)
            calc1(currdate1, enddate1)

            If downp1 > srate1 * (curbal1 + tcredit1 - texpense1) Then

                Exit For

            Else

                elapseddate1 = enddate1
                flag1 = True
                s1 = 24 - tm1

            End If
        Next tm1

        Dim bal1 As Double

        ' Checks seven months starting at s1, re-querying net flow from today to each month and
        ' subtracting one more instalment per month past s1. E.g. s1 10, tm1 13: bal1 = curbal1 -
        ' downp1 + net for 13 months - 3 * emi1. Any month where emi1 is not below srate1 * bal1
        ' sets flag2 False.
        For tm1 As Integer = s1 To s1 + 6

            enddate1 = currdate1.AddMonths(tm1)
            calc1(currdate1, enddate1)

            bal1 = curbal1 - downp1 + tcredit1 - texpense1 - ((tm1 - s1) * emi1)

            If emi1 < srate1 * bal1 Then

            Else

                flag2 = False
                Exit For
            End If


        Next tm1

        ' The four branches cover every combination of the two flags, so exactly one message is
        ' shown.
        If flag1 And flag2 Then  '---Both downp and emi

            label1.Text = "You can afford it around " + elapseddate1.Month.ToString + "/" + elapseddate1.Day.ToString + "/" + elapseddate1.Year.ToString

            label1.ForeColor = Color.Green
            MsgBox(label1.Text, vbInformation, "Information")

        ElseIf flag1 And Not (flag2) Then     '----fail emi

            label1.Text = "You will not be able to afford the emi based on your spending pattern."
            label1.ForeColor = Color.Red

            MsgBox(label1.Text, vbInformation, "Information")

        ElseIf Not (flag1) And flag2 Then   '----satisfy emi but not downpayment

            label1.Text = "You will not be able to afford the downpayment."
            label1.ForeColor = Color.Red

            MsgBox(label1.Text, vbInformation, "Information")


        ElseIf Not (flag1) And Not (flag2) Then    '-----fail both downp and emi

            label1.Text = "Your purchase is not recommended."
            label1.ForeColor = Color.Red

            MsgBox(label1.Text, vbInformation, "Information")
        End If

    End Sub


    ''' <summary>
    ''' Writes the rounded total of tbalances1.balance into the text box; an empty table gives a
    ''' null sum, which shows as empty text.
    ''' </summary>
    Public Sub getbalance1(ByVal textbox1 As TextBox)


        Dim sqlceconnection1 As New SqlCeConnection
        Dim sqlcecommand1 As SqlCeCommand

        sqlceconnection1.ConnectionString = My.Settings.Test11ConnectionString
        sqlceconnection1.Open()

        sqlcecommand1 = New SqlCeCommand

        sqlcecommand1.Connection = sqlceconnection1
        sqlcecommand1.CommandText = "Select round(sum(balance),2) as balance1 from tbalances1"

        Dim dr1 As SqlCeDataReader = sqlcecommand1.ExecuteReader

        While dr1.Read
            Try
                textbox1.Text = (dr1.GetValue(0)).ToString()
            Catch ex As Exception
                textbox1.Text = ""
            End Try
        End While
        dr1.Close()

        sqlceconnection1.Close()

    End Sub


    '----------Start Date variables on 2.2.2015--------------------------------------

    Public Sub recurringf1(ByVal emi1 As Double, ByVal downp1 As Double, ByVal curbal1 As Double, ByVal months As Double, ByVal label1 As Label, ByVal startdt1 As Date, ByVal enddt2 As Date)

        Dim currdate1 As Date
        Dim enddate1 As Date
        Dim elapseddate1 As Date
        Dim flag1 As Boolean = True
        Dim flag2 As Boolean = True
        Dim tmon1 As Integer
        Dim s1 As Integer
        Dim avg1 As Double

        calc11(startdt1, enddt2)
        
        ' DateDiff by month counts month boundaries crossed, not elapsed 30-day spans; avg1 is net
        ' TR1 credit per such month over the chosen range.
        tmon1 = DateDiff(DateInterval.Month, startdt1, enddt2)
        avg1 = (tcredit1 - texpense1) / tmon1

        currdate1 = Date.Now.Date


        elapseddate1 = currdate1
        flag1 = False
        s1 = 24


        ' Same descending search as recurringf, but projects curbal1 plus avg1 per month instead
        ' of querying each window. E.g. avg1 200, curbal1 1000, srate1 0.5, tm1 4: 0.5 * (1000 +
        ' 200 * 20) = 2500, so a down payment of 2000 passes.
        For tm1 As Integer = 0 To 24

            enddate1 = currdate1.AddMonths(24 - tm1)

            If downp1 > srate1 * (curbal1 + avg1 * (24 - tm1)) Then

                Exit For

            Else

                elapseddate1 = enddate1
                flag1 = True
                s1 = 24 - tm1

            End If
        Next tm1

        Dim bal1 As Double

        For tm1 As Integer = s1 To s1 + 6

            enddate1 = currdate1.AddMonths(tm1)

            ' Net flow here grows linearly as avg1 * tm1 rather than coming from recorded
            ' transactions up to that month.
            bal1 = curbal1 - downp1 + avg1*tm1 - ((tm1 - s1) * emi1)

            If emi1 < srate1* bal1 Then

            Else

                flag2 = False
                Exit For
            End If


        Next tm1

        ' Only the label text is set in this method; unlike recurringf, no message box or colour
        ' change follows.
        If flag1 And flag2 Then  '---Both downp and emi

            label1.Text = "You can afford it around " + elapseddate1.Month.ToString + "/" + elapseddate1.Day.ToString + "/" + elapseddate1.Year.ToString


        ElseIf flag1 And Not (flag2) Then     '----fail emi

            label1.Text = "You will not be able to afford the emi per best practices."


        ElseIf Not (flag1) And flag2 Then   '----satisfy emi but not downpayment

            label1.Text = "You will not be able to afford the downpayment per best practices"

        ElseIf Not (flag1) And Not (flag2) Then    '-----fail both downp and emi

            label1.Text = "Your purchase is not recommended per the best practices"

        End If

    End Sub


    Public Sub onetimef1(ByVal pprice1 As Double, ByVal label1 As Label, ByVal curbal1 As Double, ByVal startdt1 As Date, ByVal enddt2 As Date)

        Dim currdate1 As Date
        Dim enddate1 As Date
        Dim elapseddate1 As Date
        Dim flag1 As Boolean = True
        Dim diff1 As Integer
        Dim avg1 As Double

        currdate1 = Date.Now.Date


        elapseddate1 = currdate1
        flag1 = False

        calc11(startdt1, enddt2)

        ' Counts days so the average below can be scaled to a 30-day month.
        diff1 = DateDiff(DateInterval.Day, startdt1, enddt2)

        Try
            ' Decimal division by a zero day count throws DivideByZeroException, so equal start
            ' and end dates fall into the catch and give an average of 0.
            avg1 = (CDec(tcredit1 - texpense1) / diff1) * 30
        Catch ex As Exception
            avg1 = 0.0
        End Try
        ' Keeps the part of the monthly average not taken by srate1; e.g. srate1 0.2 keeps 80
        ' percent.
        avg1 = avg1 * (1 - srate1)

        ' Searches forward from month 0 for the first month whose projected balance is strictly
        ' above the price. E.g. price 5000, curbal1 2000, avg1 400: month 7 gives 4800 and month 8
        ' gives 5200, so the date is today plus 8 months. If no month through 36 passes, flag1
        ' stays False.
        For tm1 As Integer = 0 To 36

                enddate1 = currdate1.AddMonths(tm1)

            If pprice1 < (curbal1 + avg1 * (tm1)) Then

                elapseddate1 = enddate1
                flag1 = True
                Exit For

            Else

                ' A failing month still advances elapseddate1, but the date is only shown when
                ' flag1 is True.
                elapseddate1 = enddate1


            End If
        Next

        If flag1 Then

            label1.Text = "You can afford it around " + elapseddate1.Date.Month.ToString + "/" + elapseddate1.Day.ToString + "/" + elapseddate1.Year.ToString

        Else

            label1.Text = "Your purchase is not recommended"

        End If

    End Sub


End Class
