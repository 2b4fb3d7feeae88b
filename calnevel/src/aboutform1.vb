''' <summary>
''' Help > About. Shows the program name, its version and the edition it runs as.
''' </summary>
Public Class aboutform1
    Private Sub aboutform1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString
        If My.Settings.lite1 = True Then
            Label2.Text = Label2.Text & " (FREE LITE edition)"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
