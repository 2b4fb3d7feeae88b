Imports System.Data.SqlServerCe
''' <summary>
''' File > Delete Profile. Removes a profile and all its saved rows from the profile store after its
''' password is given. The working data is left as it is.
''' </summary>
Public Class deleteprofilesall1
    Private Sub deleteprofilesall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select profiles1 from tblprofilesall1"
            Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader
            While reader1.Read
                ComboBox1.Items.Add(reader1.GetString(0))
            End While
            reader1.Close()
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes profile name1 when password1 is its password. Returns "" when done, otherwise the
    ''' message to show. Deleting the logged in profile logs it out, so it is not saved again.
    ''' </summary>
    Public Function deleteprofile1(ByVal name1 As String, ByVal password1 As String) As String
        Dim ok1 As Boolean = False
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test12ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "select password from tblprofilesall1 where profiles1=@profile"
            cmd1.Parameters.AddWithValue("@profile", name1)
            Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader
            While reader1.Read
                If profilesall11.hashpassword1(password1, Convert.ToString(reader1.GetValue(0))) = Convert.ToString(reader1.GetValue(0)) Then
                    ok1 = True
                End If
            End While
            reader1.Close()
            If ok1 = False Then
                Return "Invalid username or password."
            End If
            ' Each table of the profile store with the column that holds the profile name.
            Dim tables1() As String = {"tr1 profile", "tr11 profiles1", "category1 profile", "rules1 profile", "essentials1 profile", "tax profile", "tax1 profile", "tbalances1 profile", "securities1 profile", "tblprules1 profile1", "tblfam1 profiles1", "tblassets1 profiles1", "tblassetstr1 profiles1", "billsotf1 profiles1", "billsr1 profiles1", "friendsall1 profiles1", "friendstr1 profiles1", "tbletr1 profiles1", "tblexrep1 profiles1", "tblprofilesall1 profiles1"}
            For Each t As String In tables1
                cmd1.CommandText = "delete from " & t.Split(" "c)(0) & " where " & t.Split(" "c)(1) & "=@profile"
                cmd1.ExecuteNonQuery()
            Next
            con.Close()
        End Using
        If name1 = My.Settings.profile Then
            My.Settings.profile = ""
            My.Settings.Save()
        End If
        Return ""
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("Please select the profile to delete.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If MsgBox("The profile " & ComboBox1.Text & " and all its saved data will be deleted. Continue?", MsgBoxStyle.YesNo, "Information") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim mess1 As String
        Try
            mess1 = deleteprofile1(ComboBox1.Text, TextBox1.Text)
            If mess1 = "" Then
                mess1 = "Profile deleted."
                TextBox1.Text = ""
                deleteprofilesall1_Load(sender, e)
            End If
        Catch ex As Exception
            mess1 = "Profile delete error. " & ex.Message
        End Try
        MsgBox(mess1, MsgBoxStyle.Information, "Information")
    End Sub
End Class
