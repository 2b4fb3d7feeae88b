''' <summary>
''' Modal date picker. Callers show it with ShowDialog and read DateTimePicker1.Value when it
''' returns OK (the OK button); the value stays on the default instance, so the next opening starts
''' from the last chosen date.
''' </summary>
Public Class datetime1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub datetime1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each opening starts without a result, so closing the window without OK gives Cancel.
        If Me.Visible Then Me.DialogResult = DialogResult.None
    End Sub
End Class
