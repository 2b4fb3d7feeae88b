' Reads totals from a SQL Server Compact database and draws them as dashboard figures.
' loadbalances1 fills three labels from the tbalances1 table. calc1 loads one date range's credit
' and amount sums into the shared texpense1 and tcredit1 fields. drawec1 draws bars from whatever
' those fields hold, so they must be set first. draw1 steps back through six month ends, calling
' calc1 for each pair and drawing that pair's bars onto a bitmap it hands to the picture box.
Imports System.Data.SqlServerCe
Imports System.Drawing
Public Class dashboard1
    ''' <summary>
    ''' Totals from the latest calc1 call; the draw methods read them and then overwrite any 0.1
    ''' with 0 for display.
    ''' </summary>
    Public texpense1, tcredit1 As Double
    ''' <summary>
    ''' Chart label font, replaced with a new Verdana 8 font on every drawec1 or draw1 call.
    ''' </summary>
    Public f1 As Font
    ''' <summary>
    ''' Shows the rounded sum of negative balances in label7, positive balances in label5 and all
    ''' balances in label9. If reading a value throws, that label shows "Not available" instead.
    ''' </summary>
    Public Sub loadbalances1(ByVal label5 As Label, ByVal label7 As Label, ByVal label9 As Label)
        ' Labels start at 0, so an empty match, whose SUM is NULL and skipped by the IsDBNull
        ' check, still shows 0.
        label5.Text = 0 : label7.Text = 0 : label9.Text = 0
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmd1 As New SqlCeCommand, dr1 As SqlCeDataReader
        cmd1.Connection = con1
        cmd1.CommandText = "Select round(sum(balance),2) as balance1 from tbalances1 where balance < 0"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            Try
                If Not dr1.IsDBNull(0) Then label7.Text = dr1.GetValue(0).ToString
            Catch ex As Exception
                label7.Text = "Not available"
            End Try
        End While
        ' One command and connection serve all three queries, with each reader closed before the
        ' next ExecuteReader.
        dr1.Close()
        cmd1.CommandText = "Select round(sum(balance),2) as balance1 from tbalances1 where balance > 0"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            Try
                If Not dr1.IsDBNull(0) Then label5.Text = dr1.GetValue(0).ToString
            Catch ex As Exception
                label5.Text = "Not available"
            End Try
        End While
        dr1.Close()
        cmd1.CommandText = "Select round(sum(balance),2) as balanceall1 from tbalances1"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            Try
                If Not dr1.IsDBNull(0) Then label9.Text = dr1.GetValue(0).ToString
            Catch ex As Exception
                label9.Text = "Not Available"
            End Try
        End While
        dr1.Close()
        con1.Close()
    End Sub
    ''' <summary>
    ''' Draws an expense bar and a credit bar from texpense1 and tcredit1 as they stand, painting
    ''' straight onto the box's surface through CreateGraphics.
    ''' </summary>
    Public Sub drawec1(ByVal PictureBox1 As PictureBox)
        Dim g1 As Graphics
        g1 = PictureBox1.CreateGraphics
        g1.Clear(Color.White)
        f1 = New Font("Verdana", 8)
        g1.DrawLine(New Pen(Color.DarkGray, 3), 130, 10, 130, 70)
        Dim expwidth1, credwidth1 As Integer : expwidth1 = 0 : credwidth1 = 0
        ' A non-finite quotient, such as a negative credit against zero expense, makes
        ' Convert.ToInt32 throw, and the empty Catch then skips both bars.
        Try
            ' The larger total fills 300 px and the smaller is scaled to match. For example,
            ' expense 200 and credit 50 give expwidth1=300 and credwidth1=75. Equal totals leave both widths at 0.
            If texpense1 > tcredit1 Then
                expwidth1 = 300
                credwidth1 = Convert.ToInt32((tcredit1 * 300) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 300
                expwidth1 = Convert.ToInt32((texpense1 * 300) / tcredit1)
            End If
            g1.FillRectangle(Brushes.YellowGreen, 130, 10, expwidth1, 25)
            g1.FillRectangle(Brushes.Blue, 130, 45, credwidth1, 25)
        Catch ex As Exception
        End Try
        ' Turns calc1's 0.1 marker into 0 for the text, which also changes the shared fields.
        If texpense1 = 0.1 Then texpense1 = 0
        If tcredit1 = 0.1 Then tcredit1 = 0
        g1.DrawString("Expense " & texpense1, f1, Brushes.DarkGreen, 1, 15)
        g1.DrawString("Credit " & tcredit1, f1, Brushes.DarkGreen, 1, 55)
    End Sub
    ''' <summary>
    ''' Charts six date ranges, oldest at the top, each as an expense bar and a credit bar where the
    ''' larger one spans 600 px. Each block repeats the same steps with y moved down 50 px, so a
    ''' change to one block's scaling or labels must be copied to the other five.
    ''' </summary>
    Public Sub draw1(ByVal PictureBox1 As PictureBox)
        Dim dt As DateTime, dt1 As DateTime, dt2 As DateTime, dt3 As DateTime, dt4 As DateTime, dt5 As DateTime, dt6 As DateTime
        dt = Date.Now
        ' Subtracting a date's day number lands on the last day of the month before, keeping the
        ' clock time. If today is day 15, dt1 is the last day of last month and dt2 the last day
        ' of the month before that. The newest range runs from dt1 to now.
        dt1 = dt.AddDays(-dt.Day)
        dt2 = dt1.AddDays(-dt1.Day)
        dt3 = dt2.AddDays(-dt2.Day)
        dt4 = dt3.AddDays(-dt3.Day)
        dt5 = dt4.AddDays(-dt4.Day)
        dt6 = dt5.AddDays(-dt5.Day)
        Dim g1 As Graphics
        ' The chart is drawn on a bitmap that becomes the box's Image, so the box's own repaint keeps it.
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        g1 = Graphics.FromImage(bmp)
        g1.Clear(Color.White)
        f1 = New Font("Verdana", 8)
        g1.DrawLine(New Pen(Color.DarkGray, 3), 60, 10, 60, 330)
        ' calc1 overwrites both totals, so each block calls it before reading them.
        calc1(dt6, dt5)
        Dim expwidth1, credwidth1 As Integer : expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            ' The expense bar at y=10 and credit bar at y=25 fill this range's 50 px slot. The
            ' totals text at x=710 sits past the 660 px end of a full bar.
            g1.FillRectangle(Brushes.YellowGreen, 60, 10, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 25, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 710, 15)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 710, 30)
            ' A range is labeled with its end date's month and year, so calc1(dt6, dt5) is shown
            ' as dt5's month.
            g1.DrawString(dt5.Month & "/" & dt5.Year, f1, Brushes.DarkGreen, 5, 20)
        Catch ex As Exception
        End Try
        calc1(dt5, dt4)
        expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            g1.FillRectangle(Brushes.YellowGreen, 60, 60, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 75, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 710, 65)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 710, 80)
            g1.DrawString(dt4.Month & "/" & dt4.Year, f1, Brushes.DarkGreen, 5, 70)
        Catch ex As Exception
        End Try
        calc1(dt4, dt3)
        expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            g1.FillRectangle(Brushes.YellowGreen, 60, 110, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 125, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 710, 115)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 710, 130)
            g1.DrawString(dt3.Month & "/" & dt3.Year, f1, Brushes.DarkGreen, 5, 120)
        Catch ex As Exception
        End Try
        calc1(dt3, dt2)
        expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            g1.FillRectangle(Brushes.YellowGreen, 60, 160, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 175, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 710, 165)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 710, 180)
            g1.DrawString(dt2.Month & "/" & dt2.Year, f1, Brushes.DarkGreen, 5, 170)
        Catch ex As Exception
        End Try
        calc1(dt2, dt1)
        expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            g1.FillRectangle(Brushes.YellowGreen, 60, 210, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 225, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 705, 215)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 706, 230)
            g1.DrawString(dt1.Month & "/" & dt1.Year, f1, Brushes.DarkGreen, 5, 220)
        Catch ex As Exception
        End Try
        calc1(dt1, dt)
        expwidth1 = 0 : credwidth1 = 0
        Try
            If texpense1 > tcredit1 Then
                expwidth1 = 600
                credwidth1 = Convert.ToInt32((tcredit1 * 600) / texpense1)
            ElseIf tcredit1 > texpense1 Then
                credwidth1 = 600
                expwidth1 = Convert.ToInt32((texpense1 * 600) / tcredit1)
            End If
            If texpense1 = 0.1 Then texpense1 = 0
            If tcredit1 = 0.1 Then tcredit1 = 0
            g1.FillRectangle(Brushes.YellowGreen, 60, 260, expwidth1, 15)
            g1.FillRectangle(Brushes.Blue, 60, 275, credwidth1, 15)
            g1.DrawString("Expense " & texpense1, f1, Brushes.YellowGreen, 712, 265)
            g1.DrawString("Credit " & tcredit1, f1, Brushes.Blue, 714, 280)
            g1.DrawString(dt.Month & "/" & dt.Year, f1, Brushes.DarkGreen, 5, 270)
        Catch ex As Exception
        End Try
        ' The new image is assigned before the old one is disposed, so the box never holds a
        ' disposed image.
        Dim old As Image = PictureBox1.Image
        PictureBox1.Image = bmp
        If old IsNot Nothing Then old.Dispose()
    End Sub
    ''' <summary>
    ''' Sets tcredit1 and texpense1 to the rounded sums of credit1 and amount in TR1 for DATE
    ''' between dt1 and dt2, both ends included. It opens and closes its own connection, so draw1
    ''' opens six.
    ''' </summary>
    Public Sub calc1(ByVal dt1 As DateTime, ByVal dt2 As DateTime)
        Dim con1 As New SqlCeConnection, cmd1 As SqlCeCommand, dr As SqlCeDataReader
        ' 0.1 marks a total that could not be read, and the draw methods test for it to show 0.
        texpense1 = 0.1 : tcredit1 = 0.1
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        cmd1 = New SqlCeCommand
        cmd1.Connection = con1
        cmd1.CommandText = "Select round(sum(credit1),2) as credit FROM TR1 WHERE DATE BETWEEN @dt1 and @dt2"
        cmd1.Parameters.AddWithValue("@dt1", dt1)
        cmd1.Parameters.AddWithValue("@dt2", dt2)
        dr = cmd1.ExecuteReader
        While dr.Read
            Try
                tcredit1 = Convert.ToDouble(dr.GetValue(0).ToString)
            Catch ex As Exception
                tcredit1 = 0.1
            End Try
        End While
        dr.Close()
        ' The parameters added above stay on the command, so this query reuses the same range.
        ' Adding them again would duplicate their names.
        cmd1.CommandText = "Select round(sum(amount),2) as amount FROM TR1 WHERE DATE BETWEEN @dt1 and @dt2"
        dr = cmd1.ExecuteReader
        While dr.Read
            Try
                texpense1 = Convert.ToDouble(dr.GetValue(0).ToString)
            Catch ex As Exception
                texpense1 = 0.1
            End Try
        End While
        dr.Close()
        con1.Close()
    End Sub
End Class
