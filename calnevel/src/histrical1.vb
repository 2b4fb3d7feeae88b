Imports System.Data.SqlServerCe
Public Class histrical1
    Public Sub load1()
        Dim str11, accountview1, month1, str1, week1 As String
        Dim date1 As Date
        date1 = System.DateTime.Now
        Dim date2, date3, date4, date5, date6, date7 As Date
        date2 = date1.AddDays(30)
        date3 = date1.AddDays(-date1.Day)
        date4 = date3.AddDays(-date3.Day)
        date5 = date4.AddDays(-date4.Day)
        date6 = date5.AddDays(-date5.Day)
        date7 = date6.AddDays(-date6.Day)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d1 As New dashboard1
        d1.draw1(PictureBox1)
    End Sub

    Private Sub histrical1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim d1 As New dashboard1
        d1.draw1(PictureBox1)
        ' This title replaces the one set in the designer.
        Me.Text = "Historical Expense and Credit for last 6 months"

    End Sub

    ''' <summary>
    ''' Paint fires each time the form is shown, uncovered or resized, and each time a new
    ''' dashboard1 is created to draw into PictureBox1.
    ''' </summary>
    Private Sub histrical1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim d1 As New dashboard1
        d1.draw1(PictureBox1)
    End Sub
End Class
