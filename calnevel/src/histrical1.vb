' Form that draws a chart into PictureBox1 by passing it to a new dashboard1 on load, on every
' repaint and on each Button1 click. The title set on load says it shows the last six months of
' expenses and credits. load1 does nothing.
Imports System.Data.SqlServerCe
Public Class histrical1
    Public Sub load1()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dash1 As New dashboard1
        dash1.draw1(PictureBox1)
    End Sub

    Private Sub histrical1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dash1 As New dashboard1
        dash1.draw1(PictureBox1)
        Me.Text = "Historical Expense and Credit for last 6 months"

    End Sub

    ''' <summary>
    ''' A new dashboard1 is built and draw1 is called again on every Paint of the form.
    ''' </summary>
    Private Sub histrical1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim dash1 As New dashboard1
        dash1.draw1(PictureBox1)
    End Sub
End Class
