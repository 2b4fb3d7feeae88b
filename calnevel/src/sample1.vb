''' <summary>
''' Help > Sample CSV: the custom layout that upload1 reads (Transactions > Import (Manual) > Excel
''' or CSV Format).
''' </summary>
Public Class sample1
    Public Const sample11 As String = "Date,Payee,Amount,Credit" & vbCrLf &
        "01/05/2024,Coffee House,4.50,0" & vbCrLf &
        "01/06/2024,Salary,0,2500.00" & vbCrLf &
        "01/08/2024,Electricity Board,60.25,0"

    Private Sub sample1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = sample11
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
