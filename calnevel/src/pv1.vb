''' <summary>
''' Stocks > Manually update other stock present value. Lists every stock still held with its present
''' value; a value typed here is kept in stockdata1 as the stock's latest price (exchange "Other"), for
''' stocks that no Bhavcopy or import covers. Only the values changed are saved.
''' </summary>
Public Class pv1

    Private Sub pv1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadpv1()
    End Sub

    Public Sub loadpv1()
        Dim sp1 As New spv1
        sp1.loadtbl1()
        DataGridView1.Rows.Clear()
        For Each r1 As DataRow In sp1.gettable1("Select sec1, pv1 from sec1 where sec1 is not null order by sec1").Rows
            Dim n As Integer = DataGridView1.Rows.Add(r1(0).ToString(), r1(1).ToString())
            ' The value as loaded, to tell which ones the user changed.
            DataGridView1.Rows(n).Tag = r1(1).ToString()
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DataGridView1.EndEdit()
        MsgBox(save1(), MsgBoxStyle.Information, "Information")
    End Sub

    ''' <summary>Saves the changed present values and returns the message for the user.</summary>
    Public Function save1() As String
        Dim rows1 As New List(Of Object())
        For Each r1 As DataGridViewRow In DataGridView1.Rows
            Dim v1 As String = ""
            If r1.Cells(1).Value IsNot Nothing Then v1 = r1.Cells(1).Value.ToString().Trim()
            If v1 = "" OrElse v1 = CStr(r1.Tag) Then Continue For
            If Not IsNumeric(v1) Then
                Return "Present value of " & r1.Cells(0).Value.ToString() & " must be numeric."
            End If
            rows1.Add(New Object() {r1.Cells(0).Value.ToString(), r1.Cells(0).Value.ToString(), CDbl(v1)})
        Next
        If rows1.Count = 0 Then Return "No present value was changed."
        Dim sp1 As New spv1
        sp1.saveprices1("Other", rows1, False)
        loadpv1()
        Return rows1.Count & " present values updated."
    End Function
End Class
