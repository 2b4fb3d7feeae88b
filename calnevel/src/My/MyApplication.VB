Namespace My

    Partial Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            Dim message As String = "Error accessing resource. Please retry. If the problem persists, please contact support."
            message += ControlChars.CrLf + "To recover any lost data, please login to last profile after you restart the application."
            message += ControlChars.CrLf + "Error details" + ControlChars.CrLf
            message += e.Exception.Message.ToString
            message += ControlChars.CrLf + ControlChars.CrLf + "Report to support for a FREE resolution?"
            If MsgBox(message, MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then

                Dim contactdetails As String = InputBox("Please enter your contact details.", "Information", "test@test.com")
                message += contactdetails
                Dim xsendemail As New sendmail1
                Try
                    xsendemail.sendmail11(message)

                Catch ex As Exception
                End Try
            End If
            MySettingsProperty.Settings.exitf = True
            MySettingsProperty.Settings.Save()

            e.ExitApplication = True
        End Sub

    End Class

End Namespace
