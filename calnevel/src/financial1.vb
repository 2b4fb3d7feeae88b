''' <summary>
''' Adds planned entries to tr11 through reportsql1.insertplan1. On load it fills the category list
''' and puts 0 in both amount boxes. In the lite edition it disables the form's controls instead.
''' Button1 runs check1 and calls insert1 only when check1 returns "", then reports how many rows
''' were added. The links open the plan grid (transall11) inside MDIParent1 and the saving-goal help
''' text.
''' </summary>
Public Class financial1

    Private Sub financial1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Category1TableAdapter.Fill(Me.DataSet1.category1)
        ' Starting both amounts at 0 lets the user fill in just one of them, since check1 rejects
        ' a blank box.
        TextBox2.Text = "0"
        TextBox3.Text = "0"
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            ' Only the form's direct controls are disabled; nested controls become unusable
            ' through their disabled parent.
            For k As Integer = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = False
            Next k
        End If
    End Sub

    ''' <summary>
    ''' Returns the message for a field the user must correct, or "" when the entry can be added.
    ''' </summary>
    Public Function check1() As String
        Dim d As Decimal
        If TextBox1.Text.Trim = "" Then Return "Please enter vendor or description"
        If TextBox2.Text.Trim = "" Or TextBox3.Text.Trim = "" Then Return "Please enter expense or credit. Enter 0 if no expense or credit"
        ' d only receives the parse results. insert1 converts the same text again with
        ' Convert.ToDecimal, so insert1 relies on check1 having passed first.
        If Decimal.TryParse(TextBox2.Text, d) = False Or Decimal.TryParse(TextBox3.Text, d) = False Then Return "Expense and Credit must be numerical"
        ' The period is checked only for recurring entries. A one-off entry uses DateTimePicker1
        ' alone.
        If CheckBox1.Checked = True Then Return New reportsql1().checkperiod1(DateTimePicker1.Value, DateTimePicker2.Value)
        Return ""
    End Function

    ''' <summary>
    ''' Adds the entry to the plan (tr11): once, or every month up to the end date when the
    ''' recurring box is ticked. Returns the number of rows added.
    ''' </summary>
    Public Function insert1() As Integer
        Dim last1 As Date = DateTimePicker1.Value.Date
        ' For a one-off entry, first and last date are the same day, so insertplan1 receives a
        ' one-day range.
        If CheckBox1.Checked = True Then last1 = DateTimePicker2.Value.Date
        Return New reportsql1().insertplan1(TextBox1.Text.Trim, ComboBox1.Text, "", Convert.ToDecimal(TextBox2.Text), Convert.ToDecimal(TextBox3.Text), "", DateTimePicker1.Value.Date, last1)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msg1 As String = check1()
        If msg1 <> "" Then
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            MsgBox(insert1() & " transaction(s) added to your plan.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' An error from closing is ignored so the form is still shown.
        Try
            transall11.Close()
        Catch ex As Exception

        End Try
        transall11.MdiParent = MDIParent1
        transall11.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().goalsall1()
        help1.ShowDialog()
    End Sub
End Class
