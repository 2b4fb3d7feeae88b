''' <summary>
''' Stocks > Search by code: the prices kept from the Bhavcopy and manual imports (stockdata1) whose
''' scrip code or symbol starts with the text typed.
''' </summary>
Public Class stockr1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If search1() = 0 Then
            MsgBox("No stock found with this code.", MsgBoxStyle.Information, "Information")
        End If
    End Sub

    ''' <summary>Lists the matches in DataGridView1 and returns their count.</summary>
    Public Function search1() As Integer
        Dim sp1 As New spv1
        Dim t1 As DataTable = sp1.gettable1("Select code1, name1, exchange1, close1, date1 from stockdata1 where code1 like @p0 order by code1, exchange1", TextBox1.Text.Trim() & "%")
        showresults1(DataGridView1, t1)
        Return t1.Rows.Count
    End Function

    ''' <summary>Shows search results under readable headers (stockr2 uses it too).</summary>
    Public Shared Sub showresults1(ByVal grid1 As DataGridView, ByVal t1 As DataTable)
        Dim names1() As String = {"Code", "Name", "Exchange", "Present Value", "Date"}
        For i As Integer = 0 To names1.Length - 1
            t1.Columns(i).ColumnName = names1(i)
        Next
        grid1.DataSource = t1
    End Sub
End Class
