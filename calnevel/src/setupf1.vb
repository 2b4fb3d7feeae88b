''' <summary>
''' Restores the default categories and categorization rules after a Yes/No confirmation, and
''' reopens the ball1 screen from a link. Button1 calls reset1, which resets categories before
''' installing rules, so a failure in the rules step leaves the categories already reset. Either
''' failure is shown as a database error.
''' </summary>
Public Class setupf1

    ''' <summary>
    ''' Restores the default categories and the default categorization rules.
    ''' </summary>
    Sub reset1()
        Dim defcats1 As New defaultcategories1
        defcats1.resetcategories1()
        Dim defrules1 As New defaultrules1
        defrules1.install1()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Your own categories will be deleted. Continue?", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            reset1()
            MsgBox("Default categories and rules restored.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closing first, with any error ignored, lets the next reference open a fresh ball1
            ' inside MDIParent1.
            ball1.Close()
        Catch ex As Exception
        End Try
        ball1.MdiParent = MDIParent1
        ball1.Show()
    End Sub
End Class
