Public Class sharesbuy1
    ''' <summary>
    ''' The caller reads this after the form closes: 1 means Update was accepted, 0 means Cancel or any other close.
    ''' </summary>
    Public close1 As Integer
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form stays open until all three boxes pass IsNumeric. Only this sets close1 to 1;
        ' Load sets 0.
        If IsNumeric(TextBox1.Text) AndAlso IsNumeric(TextBox2.Text) AndAlso IsNumeric(TextBox3.Text) Then
            close1 = 1
            Me.Close()
        Else
            MsgBox("Please enter valid price, commission and quantity.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
    End Sub
    Private Sub sharesbuy1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        close1 = 0
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        close1 = 0
        Me.Close()
    End Sub
End Class
