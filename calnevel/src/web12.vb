''' <summary>
''' ball1's "Step 1: Download statements": a browser window in which the user opens the bank's
''' website and downloads statements (ofx, qif or excel) to import with "Step 2: Import statements".
''' Navigation goes through AllPageFunctions, which waits until the page before has loaded.
''' </summary>
Public Class web12
    Public ap1 As AllPageFunctions

    Private Sub web12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ap1 = New AllPageFunctions(WebBrowser1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim = "" Then
            MsgBox("Please enter the address of your bank's website.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            ap1.navigateToWebPage(TextBox1.Text.Trim)
        Catch ex As Exception
            MsgBox("Error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        WebBrowser1.GoBack()
    End Sub
End Class
