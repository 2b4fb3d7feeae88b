Public Class insertsalaryall1

    Private Sub insertsalaryall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)
        ' The salary runs to the end of this year unless the user picks another last date.
        DateTimePicker2.Value = New Date(Now.Year, 12, 31)
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For k As Integer = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = False
            Next k
        End If
    End Sub

    ''' <summary>
    ''' Returns the message for a field the user must correct, or "" when the salary can be added.
    ''' </summary>
    Public Function check1() As String
        Dim d As Decimal
        If ComboBox1.SelectedIndex < 0 Then Return "Please add family members."
        If TextBox1.Text.Trim = "" Then Return "Please enter the employer"
        If Decimal.TryParse(TextBox2.Text, d) = False Then Return "Salary must be numerical"
        Return New reportsql1().checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
    End Function

    ''' <summary>
    ''' Adds the salary to the plan (tr11) as a monthly credit in category Income from the first to
    ''' the last salary date. The link is "member-Salary", the key lifep1 builds for the purpose
    ''' Salary, so lifep1 can delete these rows with the other plans of that member.
    ''' </summary>
    Public Function insert1() As Integer
        Return New reportsql1().insertplan1(TextBox1.Text.Trim, "Income", "Salary", 0, Convert.ToDecimal(TextBox2.Text), ComboBox1.SelectedValue.ToString & "-Salary", DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msg1 As String = check1()
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            MsgBox(insert1() & " salary credit(s) added to your plan.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            familyall1.Close()
        Catch ex As Exception

        End Try
        familyall1.ShowDialog()
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            transall11.Close()
        Catch ex As Exception

        End Try
        transall11.MdiParent = MDIParent1
        transall11.Show()
    End Sub
End Class
