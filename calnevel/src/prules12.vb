Public Class prules12

    ''' <summary>
    ''' Opening the form runs the rules: prules1 asks for confirmation before it opens this form.
    ''' </summary>
    Private Sub prules12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim p1 As New payeerulesclass1
            p1.checkpayee1()
            Label1.Text = "All vendors were renamed according to the vendor renaming rules."
        Catch ex As Exception
            Label1.Text = "Vendors could not be renamed." & vbNewLine & ex.Message
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
