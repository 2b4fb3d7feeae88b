''' <summary>
''' Log in to a profile or create one. Shown modally at startup and by File > Log out, and as an MDI
''' child by the toolbar's New button. The work is done by profilesall11: checkprofile and
''' insertdata1 on the profile store, then its load chain copies the profile into the working data.
''' </summary>
Public Class profilesform1
    Private Sub profilesform1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Text = My.Settings.profile
        GroupBox1.Enabled = (My.Settings.profile <> "")
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = "" : TextBox5.Text = ""
    End Sub

    ''' <summary>
    ''' Logs in and loads the profile into the working data. Returns "" when done, otherwise the
    ''' message to show; then the profile that was logged in stays so.
    ''' </summary>
    Public Function login1(ByVal name1 As String, ByVal password1 As String) As String
        If name1.Trim = "" Then
            Return "Please enter the username."
        End If
        Dim last1 As String = My.Settings.profile
        Dim prof1 As New profilesall11
        Try
            If prof1.checkprofile(name1, password1) = False Then
                ' checkprofile stores the name even when the password is wrong.
                My.Settings.profile = last1
                Return "Invalid username or password."
            End If
            loadall1(prof1)
        Finally
            prof1.closecon1()
        End Try
        My.Settings.Save()
        Return ""
    End Function

    ''' <summary>
    ''' Creates the profile and logs in to it. A new profile has no saved rows, so loading it empties
    ''' the working data, and it starts with the default categories.
    ''' </summary>
    Public Function addprofile1(ByVal name1 As String, ByVal password1 As String) As String
        If name1.Trim = "" Then
            Return "Please enter the username."
        End If
        Dim prof1 As New profilesall11
        Try
            If prof1.insertdata1(name1, password1) = False Then
                Return "This profile already exists. Please choose another username."
            End If
            prof1.checkprofile(name1, password1)
            loadall1(prof1)
        Finally
            prof1.closecon1()
        End Try
        Dim cd1 As New categorydefaults1
        cd1.adddefaultcategories()
        My.Settings.Save()
        Return ""
    End Function

    Private Sub loadall1(ByVal prof1 As profilesall11)
        prof1.loadtr1("")
        prof1.loadtr11("")
        prof1.loadcategory1("")
        prof1.loadrules1("")
        prof1.loadtax1("")
        prof1.loadtaxr1("")
        prof1.loadbalances1()
    End Sub

    Private Sub done1(ByVal mess1 As String)
        If mess1 = "" Then
            Me.Close()
        Else
            MsgBox(mess1, MsgBoxStyle.Information, "Information")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            done1(login1(My.Settings.profile, TextBox1.Text))
        Catch ex As Exception
            MsgBox("Profile load error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            done1(login1(TextBox2.Text, TextBox3.Text))
        Catch ex As Exception
            MsgBox("Profile load error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            done1(addprofile1(TextBox4.Text, TextBox5.Text))
        Catch ex As Exception
            MsgBox("Profile create error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim dp1 As New deleteprofilesall1
        dp1.ShowDialog()
        Label3.Text = My.Settings.profile
        GroupBox1.Enabled = (My.Settings.profile <> "")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().getprofile1()
        help1.ShowDialog()
    End Sub
End Class
