''' <summary>
''' Modal date picker. Callers show it with ShowDialog and then read DateTimePicker1.Value; the
''' value stays on the default instance, so the next opening starts from the last chosen date.
''' </summary>
Public Class datetime1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
