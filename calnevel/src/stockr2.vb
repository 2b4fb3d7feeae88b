''' <summary>
''' Stocks > Search by name: the prices kept from the Bhavcopy and manual imports (stockdata1) whose
''' company name holds the text typed.
''' </summary>
Public Class stockr2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If search1() = 0 Then
            MsgBox("No stock found with this name.", MsgBoxStyle.Information, "Information")
        End If
    End Sub

    ''' <summary>Lists the matches in DataGridView1 and returns their count.</summary>
    Public Function search1() As Integer
        Dim sp1 As New spv1
        Dim t1 As DataTable = sp1.gettable1("Select code1, name1, exchange1, close1, date1 from stockdata1 where name1 like @p0 order by name1, exchange1", "%" & TextBox1.Text.Trim() & "%")
        stockr1.showresults1(DataGridView1, t1)
        Return t1.Rows.Count
    End Function
End Class
