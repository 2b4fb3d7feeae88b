''' <summary>
''' Help > Sample Excel: the same custom layout as sample1, laid out as the first sheet of an xls
''' or xlsx workbook.
''' </summary>
Public Class sample2

    Private Sub sample2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        For Each line1 As String In sample1.sample11.Split(New String() {vbCrLf}, StringSplitOptions.None)
            DataGridView1.Rows.Add(line1.Split(","c))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
