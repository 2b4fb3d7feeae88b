Imports System.Data.SqlServerCe
''' <summary>
''' Adds a fixed deposit or investment (table tblinv1): name, type, amount, annual interest rate, start and
''' maturity dates. plansall1 lists them and estimated1 counts them in the net worth.
''' </summary>
Public Class inv1

    Sub addinv1()
        ' The checks run in order and the first failure shows its message and stops, so nothing is
        ' written unless the name, both numbers and the dates pass.
        If TextBox1.Text.Trim = "" Then
            MsgBox("Please enter name.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' IsNumeric and the CDbl calls below both read the text with the current culture, so any
        ' text that passes here converts without error.
        If Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Then
            MsgBox("Amount and interest rate must be numerical.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' Only the date parts are compared, so a maturity on the start day itself is accepted.
        If DateTimePicker2.Value.Date < DateTimePicker1.Value.Date Then
            MsgBox("Maturity date must not be before the start date.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand
            cmd.Connection = con
            cmd.CommandText = "insert into tblinv1 (name1, type1, amount, rate1, date1, maturity1) values (@name1, @type1, @amount, @rate1, @date1, @maturity1)"
            cmd.Parameters.AddWithValue("@name1", TextBox1.Text.Trim)
            cmd.Parameters.AddWithValue("@type1", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@amount", CDbl(TextBox2.Text))
            cmd.Parameters.AddWithValue("@rate1", CDbl(TextBox3.Text))
            cmd.Parameters.AddWithValue("@date1", DateTimePicker1.Value.Date)
            cmd.Parameters.AddWithValue("@maturity1", DateTimePicker2.Value.Date)
            ' A database error here is not caught in this method, so it reaches Button1_Click and
            ' the fields below are not cleared.
            cmd.ExecuteNonQuery()
            con.Close()
        End Using
        ' Only the text fields are cleared; the type and both dates keep their values for the next
        ' entry.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        MsgBox("Fixed deposit or investment added.", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        addinv1()
    End Sub

    Private Sub inv1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load always selects the first type and sets maturity to one year after today, so check
        ' and amount fields start empty.
        ComboBox1.SelectedIndex = 0
        DateTimePicker2.Value = Date.Now.Date.AddYears(1)
    End Sub
End Class
