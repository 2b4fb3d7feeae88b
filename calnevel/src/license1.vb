''' <summary>
''' The licence agreement, shown modally by MDIParent1 on the first start. MDIParent1 sets
''' My.Settings.license1 to "no" before showing it: only "I Agree" changes it, and a "no" left
''' after the dialog closes the program.
''' </summary>
Public Class license1
    ''' <summary>
    ''' The agreement text is rebuilt in code on every load, with a blank line between paragraphs,
    ''' and replaces whatever the box held.
    ''' </summary>
    Private Sub license1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim st As String = "END USER LICENSE AGREEMENT"
        st = st & vbCrLf & vbCrLf & "This software is licensed, not sold. By clicking I Agree you accept the terms below. If you do not accept them, click I Do Not Agree and the program will close."
        st = st & vbCrLf & vbCrLf & "1. Trial. Without a license key the software runs as a trial for a limited number of uses on this computer. At the end of the trial it runs as the FREE LITE edition. A key can be entered at any time from Help > Activate Software."
        st = st & vbCrLf & vbCrLf & "2. Use. You may install and use the software on your own computers to manage your own finances. You may not rent, sell or redistribute it, remove its license checks, or use it to provide a service to others."
        st = st & vbCrLf & vbCrLf & "3. Your data. Your profiles, accounts and transactions are stored on this computer only. You are responsible for backing them up; the backup dialog shown at every start helps you do so."
        st = st & vbCrLf & vbCrLf & "4. No warranty. The software is provided as is, without warranty of any kind. Figures, reports and plans it produces are for your information and are not financial, tax or legal advice."
        st = st & vbCrLf & vbCrLf & "5. Limitation of liability. In no event shall the authors be liable for any loss of data, profits or other damages arising from the use of the software."
        RichTextBox1.Text = st
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is the only place in the form that sets "yes"; the value is not saved here, so the
        ' code that opened the dialog reads it from memory after Close.
        My.Settings.license1 = "yes"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing without changing license1 leaves the "no" set before the dialog, which makes the
    ''' program close.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
