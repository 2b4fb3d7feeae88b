Imports System.Data.SqlServerCe
''' <summary>
''' Chooses the category and the account of a vendor's transaction for View or Edit Transactions
''' (transall1). The caller sets payee1 and, from the category column, accounts1 and category1;
''' from the account column it sets id and disables ComboBox1 and Button1. The choice goes back
''' through My.Settings.category1 and My.Settings.account1. Load puts the transaction's own
''' values there, so Cancel leaves the row as it was.
''' </summary>
Public Class addcategory1
    Public payee1 As String = ""
    Public accounts1 As String = ""
    Public category1 As String = ""
    Public id As Integer

    Private Sub addcategory1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Vendor: " & payee1
        If id > 0 Then
            Using con1 As New SqlCeConnection
                con1.ConnectionString = My.Settings.Test11ConnectionString
                con1.Open()
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = con1
                cmd1.CommandText = "Select accounts1,category from tr1 where id=@id"
                cmd1.Parameters.AddWithValue("@id", id)
                Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
                While dr1.Read
                    accounts1 = dr1.GetValue(0).ToString
                    category1 = dr1.GetValue(1).ToString
                End While
                dr1.Close()
                con1.Close()
            End Using
        End If
        loadlist1(ComboBox1.Items, "Select category from category1")
        loadlist1(ComboBox2.Items, "Select name1 from tbalances1 order by name1")
        ComboBox1.Text = category1
        ComboBox2.SelectedItem = accounts1
        My.Settings.category1 = category1
        My.Settings.account1 = accounts1
    End Sub

    Private Sub loadlist1(ByVal items1 As System.Collections.IList, ByVal sql1 As String)
        items1.Clear()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = sql1
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                items1.Add(dr1.GetValue(0).ToString)
            End While
            dr1.Close()
            con1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Adds the category to category1 (budget 0) unless the list already holds it. Returns True
    ''' when it was added.
    ''' </summary>
    Public Function addcategory11(ByVal cat1 As String) As Boolean
        For Each c As String In ComboBox1.Items
            If String.Compare(c, cat1, True) = 0 Then Return False
        Next
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Insert into category1(category,budget) values(@category,0)"
            cmd1.Parameters.AddWithValue("@category", cat1)
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
        ComboBox1.Items.Add(cat1)
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text.Trim = "" Then
            MsgBox("Please enter the category name.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            If addcategory11(ComboBox1.Text.Trim) Then
                MsgBox("Category has been added.", MsgBoxStyle.Information, "Information")
            Else
                MsgBox("This category already exists. Please select it from the list.", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' A typed category that is not in the list yet is added, so the grid's Category list
            ' can hold it.
            If ComboBox1.Enabled AndAlso ComboBox1.Text.Trim <> "" Then
                addcategory11(ComboBox1.Text.Trim)
                My.Settings.category1 = ComboBox1.Text.Trim
            End If
            If ComboBox2.Text <> "" Then My.Settings.account1 = ComboBox2.Text
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
