''' <summary>
''' Routes the user to one import path chosen by radio buttons, showing each chosen form as a child
''' of MDIParent1. The first two options need at least one account, counted by
''' database1.checkaccounts; with none, a modal account form runs first and the import form opens
''' afterwards. The other options write a rules value of "CSV" and a bank value to My.Settings, then
''' open a new upload1 form. The two links reopen the sample forms.
''' </summary>
Public Class importall1

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Closing a default form instance disposes it, so the next reference to sample2 yields a
        ' fresh form; any error from Close is discarded.
        Try
            sample2.Close()
        Catch ex As Exception
        End Try
        sample2.MdiParent = MDIParent1
        sample2.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            sample1.Close()
        Catch ex As Exception
        End Try
        sample1.MdiParent = MDIParent1
        sample1.Show()
    End Sub

    ''' <summary>
    ''' The options are tested in order and only the first checked one runs; with none checked,
    ''' clicking does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked = True Then
            Dim db1 As New database1
            ' A count of zero or less takes the prompt path instead of opening the import form
            ' directly.
            If db1.checkaccounts > 0 Then
                Try
                    ofxmall1.Close()
                Catch ex As Exception
                End Try

                ofxmall1.MdiParent = MDIParent1
                ofxmall1.Show()
            Else
                MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
                Try
                    ofxmall1.Close()
                Catch ex As Exception
                End Try
                Try
                    ball1.Close()
                Catch ex As Exception
                End Try
                ' ShowDialog blocks until the account form closes, so the import form opens only
                ' afterwards, whether or not an account was added.
                ball1.ShowDialog()
                ofxmall1.MdiParent = MDIParent1
                ofxmall1.Show()
            End If
        ElseIf RadioButton2.Checked = True Then
            Dim db1 As New database1
            If db1.checkaccounts > 0 Then
                Try
                    qifmall1.Close()
                Catch ex As Exception
                End Try
                qifmall1.MdiParent = MDIParent1
                qifmall1.Show()
            Else
                MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
                Try
                    qifmall1.Close()
                Catch ex As Exception
                End Try
                Try
                    accounts1.Close()
                Catch ex As Exception
                End Try
                accounts1.ShowDialog()
                qifmall1.MdiParent = MDIParent1
                qifmall1.Show()
            End If
        ElseIf RadioButton3.Checked = True Then
            ' Save persists the chosen values before the upload form is created.
            My.Settings.bank1 = "sbi"
            My.Settings.rules1 = "CSV"
            My.Settings.Save()
            ' A new upload1 instance is made each time, so several can be open at once, unlike the
            ' reused default instances above.
            Dim f As New upload1
            f.MdiParent = MDIParent1
            f.Show()
        ElseIf RadioButton4.Checked = True Then
            My.Settings.bank1 = "icici"
            My.Settings.rules1 = "CSV"
            My.Settings.Save()
            Dim f As New upload1
            f.MdiParent = MDIParent1
            f.Show()
        ElseIf RadioButton5.Checked = True Then
            My.Settings.rules1 = "CSV"
            My.Settings.bank1 = "citi"
            Dim f As New upload1
            f.MdiParent = MDIParent1
            f.Show()
        ElseIf RadioButton6.Checked = True Then
            My.Settings.rules1 = "CSV"
            My.Settings.bank1 = ""
            My.Settings.Save()
            Dim f As New upload1
            f.MdiParent = MDIParent1
            f.Show()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only this form closes; child forms it opened stay open under MDIParent1.
        Me.Close()
    End Sub
End Class
