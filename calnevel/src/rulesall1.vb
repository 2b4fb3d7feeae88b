Imports System.Data.SqlServerCe
Public Class rulesall1

    Private Sub rulesall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Category1TableAdapter.Fill(Me.DataSet1.category1)
        loadvendors1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Lists every vendor of tr1 in box1 (also used by taxr1, essentials1 and prules11). The box stays
    ''' editable, so a vendor not imported yet can be typed.
    ''' </summary>
    Shared Sub loadvendors1(ByVal box1 As ComboBox)
        box1.Items.Clear()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select distinct payee from tr1 order by payee"
            Dim dr As SqlCeDataReader = cmd1.ExecuteReader
            While dr.Read
                box1.Items.Add(dr.GetValue(0).ToString)
            End While
            dr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the exact payee rule to rules1 (read by importrules1 for new imports) and gives the
    ''' vendor's transactions the category, so the rebuild of rules1 when transall1 closes keeps it.
    ''' Returns the message for the user; an empty field saves nothing.
    ''' </summary>
    Function addrule1(ByVal payee1 As String, ByVal category1 As String) As String
        payee1 = Trim(payee1)
        category1 = Trim(category1)
        If payee1 = "" Or category1 = "" Then
            Return "Please select a vendor and a category."
        End If
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from rules1 where payee=@payee"
            cmd1.Parameters.AddWithValue("@payee", payee1)
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "insert into rules1 (payee,category) values(@payee,@category)"
            cmd1.Parameters.AddWithValue("@category", category1)
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "update tr1 set category=@category where payee=@payee"
            cmd1.ExecuteNonQuery()
        End Using
        Return "Transactions of " & payee1 & " are now categorized as " & category1 & "."
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            MsgBox(addrule1(ComboBox1.Text, ComboBox2.Text), MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Database error." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
