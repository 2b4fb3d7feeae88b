Imports System.Data.SqlServerCe
''' <summary>
''' File > Import or Merge Profile. Adds another profile's saved rows to the working data of the
''' current profile through mprofilesall1, with amounts multiplied by the conversion rate.
''' </summary>
Public Class profilesm1
    Private Sub profilesm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = "1"
        ComboBox1.Items.Clear()
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select profiles1 from tblprofilesall1 where profiles1<>@profile"
            cmd1.Parameters.AddWithValue("@profile", My.Settings.profile)
            Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader
            While reader1.Read
                ComboBox1.Items.Add(reader1.GetString(0))
            End While
            reader1.Close()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Merges profile name1 into the working data. Returns "" when done, otherwise the message to
    ''' show. The logged in profile stays My.Settings.profile either way.
    ''' </summary>
    Public Function merge1(ByVal name1 As String, ByVal password1 As String, ByVal rate1 As Double) As String
        Dim cur1 As String = My.Settings.profile
        Dim mp As New mprofilesall1
        Try
            ' checkprofile points My.Settings.profile at the merged profile, which its loaders read.
            If mp.checkprofile(name1, password1) = False Then
                Return "Invalid password."
            End If
            mp.cconv1 = rate1
            mp.loadtr1("")
            mp.loadtr11("")
            mp.loadcategory1("")
            mp.loadrules1("")
            mp.loadtax1("")
            mp.loadtaxr1("")
        Finally
            mp.closecon1()
            My.Settings.profile = cur1
        End Try
        Return ""
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select the profile to import.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If Not IsNumeric(TextBox2.Text) Then
            MsgBox("Please enter a numeric conversion rate.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim mess1 As String
        Me.Cursor = Cursors.WaitCursor
        Try
            mess1 = merge1(ComboBox1.Text, TextBox1.Text, Convert.ToDouble(TextBox2.Text))
            If mess1 = "" Then
                mess1 = "Profile " & ComboBox1.Text & " is merged into the current profile. Save your profile to keep it."
            End If
        Catch ex As Exception
            mess1 = "Profile import error. " & ex.Message
        End Try
        Me.Cursor = Cursors.Default
        MsgBox(mess1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().importprofile()
        help1.ShowDialog()
    End Sub
End Class
