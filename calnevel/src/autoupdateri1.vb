Public Class autoupdateri1
    Private Sub autoupdateri1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The updater is expected in the same folder as this executable.
        Dim exepath As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath()), "autoupdater12.exe")
        Try
            Dim startinfo1 As New System.Diagnostics.ProcessStartInfo()
            ' "runas" asks Windows for elevation. If that start fails, for instance because the
            ' prompt is declined, a plain start is tried next.
            startinfo1.Verb = "runas"
            startinfo1.FileName = exepath
            System.Diagnostics.Process.Start(startinfo1)
        Catch ex As Exception
            Try
                System.Diagnostics.Process.Start(exepath)
            Catch ex2 As Exception
                MsgBox("Error:" & vbCrLf & ex2.Message, MsgBoxStyle.Information, "Information")
            End Try
            
        End Try
        
    End Sub

    ''' <summary>
    ''' VisibleChanged fires when the form is first shown after Load, so the window closes as soon
    ''' as the updater has been launched. The close is queued so that Show finishes first (Mono's MDI
    ''' window manager fails on a child closed inside Show).
    ''' </summary>
    Private Sub autoupdateri1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub
End Class
