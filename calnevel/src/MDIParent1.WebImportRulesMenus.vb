' Menu and window handlers of the MDI parent that open child forms, reset the rules and switch
' profiles. Most handlers follow the same steps: Close the form inside a Try whose error is
' discarded, set MdiParent to this window, then Show it, so a Close that throws never stops the
' form from appearing. WebImport and ToolStripMenuItem24 both open autoimport1, and WebImport
' shows an information box first. Activating any child redraws date1. The profile switch closes
' every child before its modal dialog runs.
Imports calnevel.moneyimport1
Imports System.Security.Cryptography
Imports System.Management
Imports System.Data.SqlServerCe
Imports Ionic.Zip
Imports System.Net.Mail
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close runs first so that the form is shown again under this parent. Any exception from Close
    ''' is dropped, and Show still runs.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        Try
            pv12.Close()
        Catch ex As Exception
        End Try
        pv12.MdiParent = Me
        pv12.Show()
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        Try
            pv1.Close()
        Catch ex As Exception
        End Try
        pv1.MdiParent = Me
        pv1.Show()
    End Sub

    ''' <summary>
    ''' The information box is modal and appears on every click, before autoimport1 opens the same
    ''' way as in ToolStripMenuItem24.
    ''' </summary>
    Private Sub WebImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebImportToolStripMenuItem.Click
        Dim msg1 As String
        msg1 = "WebImport uses a standard web browser to login to your bank and 'read' transactions from the web page."
        msg1 = msg1 & vbNewLine & "Your username and password never leaves your computer, so it is extremely secure (as secure as using netbanking otherwise)"
        msg1 = msg1 & vbNewLine & "WebImport is not available in lite or trial version."
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
        Try
            autoimport1.Close()
        Catch ex As Exception
        End Try
        autoimport1.MdiParent = Me
        autoimport1.Show()
    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        Try
            autoimport1.Close()
        Catch ex As Exception
        End Try
        autoimport1.MdiParent = Me
        autoimport1.Show()
    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        Try
            bulkofxall1.Close()
        Catch ex As Exception
        End Try
        bulkofxall1.MdiParent = Me
        bulkofxall1.Show()
    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click
        Try
            financial1.Close()
        Catch ex As Exception
        End Try
        financial1.MdiParent = Me
        financial1.Show()
    End Sub


    Private Sub PayeeRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayeeRulesToolStripMenuItem.Click
        Try
            prules1.Close()
        Catch ex As Exception
        End Try
        prules1.MdiParent = Me
        prules1.Show()
    End Sub

    Private Sub RunPayeeRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunPayeeRulesToolStripMenuItem.Click
        Try
            prules12.Close()
        Catch ex As Exception
        End Try
        prules12.MdiParent = Me
        prules12.Show()
    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem27.Click
        Try
            automatic1.Close()
        Catch ex As Exception
        End Try
        automatic1.MdiParent = Me
        automatic1.Show()
    End Sub

    ''' <summary>
    ''' Runs whenever a child form becomes active, including each form the handlers here show. date1
    ''' is refreshed and its pie redrawn, and any failure is ignored so that switching windows still
    ''' completes.
    ''' </summary>
    Private Sub MDIParent1_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        Try
            date1.Refresh()
            date1.trytodrawpie()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PayeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayeeToolStripMenuItem.Click
    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        Try
            prules11.Close()
        Catch ex As Exception
        End Try
        prules11.MdiParent = Me
        prules11.Show()
    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem29.Click
        Try
            bank1.Close()
        Catch ex As Exception
        End Try
        bank1.MdiParent = Me
        bank1.Show()
    End Sub

    Private Sub TemporaryRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemporaryRulesToolStripMenuItem.Click
        Try
            trules1.Close()
        Catch ex As Exception
        End Try
        trules1.MdiParent = Me
        trules1.Show()
    End Sub

    ''' <summary>
    ''' Builds a defaultrules1 and runs install1 on it directly, with no confirmation and no Try, so
    ''' an exception from install1 is not caught in this handler.
    ''' </summary>
    Private Sub ResetRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetRulesToolStripMenuItem.Click
        Dim install1 As New defaultrules1
        install1.install1()
    End Sub

    ''' <summary>
    ''' Yes saves the profile, No goes on without saving, and Cancel leaves everything open. A
    ''' failed save shows its message and leaves everything open too.
    ''' </summary>
    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        Dim answer1 As MsgBoxResult
        answer1 = MsgBox("Press yes to save your current profile and continue.", MsgBoxStyle.YesNoCancel, "Information")
        If answer1 = MsgBoxResult.Yes Then
            Try
                ' A False return from saveprofiles1 stops the switch without a message; only an
                ' exception shows the save error box.
                If saveprofiles1() = False Then Exit Sub
            Catch ex As Exception
                MsgBox("Profile save error.", MsgBoxStyle.Information, "Information")
                Exit Sub
            End Try
        ElseIf answer1 = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Try
            ' The count is taken once and index 0 is closed on each pass, since closing a child
            ' removes it from MdiChildren; with three children, three passes each close whichever
            ' child is first at that moment. An exception ends the loop silently, and the dialog
            ' opens anyway.
            For i As Integer = 0 To Me.MdiChildren.Length - 1
                Me.MdiChildren(0).Close()
            Next
        Catch ex As Exception
        End Try
        ' ShowDialog is modal, so the line below runs only after the profile dialog closes.
        profilesform1.ShowDialog()
        ' The checkbillsall1 instance is not stored; only its construction runs here.
        Dim bills1 As New checkbillsall1
    End Sub

    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        Try
            feedbackall1.Close()
        Catch ex As Exception
        End Try
        feedbackall1.MdiParent = Me
        feedbackall1.Show()
    End Sub

    Private Sub ToolStripMenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Try
            insertsalaryall1.Close()
        Catch ex As Exception
        End Try
        insertsalaryall1.MdiParent = Me
        insertsalaryall1.Show()
    End Sub

End Class
