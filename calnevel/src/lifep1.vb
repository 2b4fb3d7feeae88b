''' <summary>
''' Records payments and credits for a family member and category in the tr11 table, keyed by a link
''' string built from the two combo boxes. On load it fills the family table and, if ComboBox1 has
''' no items, opens the family dialog modally and then checks again. Button1 validates the text
''' boxes and inserts either one row or one row per month between the two date pickers. The link
''' labels delete all rows for the current link or open other forms, some as MDI children of
''' MDIParent1. When the lite setting is on, every top-level control is disabled.
''' </summary>
Public Class lifep1
    Private Sub lifep1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)
        TextBox2.Text = "0"
        TextBox3.Text = "0"
        Dim hasmembers1 As Boolean = True
        If ComboBox1.Items.Count < 1 Then
            MsgBox("Please add family members.", MsgBoxStyle.Information, "Information")
            ' Any open instance is closed first, with errors ignored, so ShowDialog can then open
            ' it modally.
            Try
                familyall1.Close()
            Catch ex As Exception

            End Try
            familyall1.ShowDialog()
            hasmembers1 = False
        End If
        ' This refill picks up members added in the dialog, and hasmembers1 is then set from this
        ' second count only.
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)
        If ComboBox1.Items.Count < 1 Then
            hasmembers1 = False
        Else
            hasmembers1 = True
        End If
        ' Nothing on this form turns Button1 back on, even after members are added through
        ' LinkLabel2.
        If hasmembers1 = False Then
            Button1.Enabled = False
        End If
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")

            ' Child controls of each top-level control are disabled along with it, link labels
            ' included.
            For k As Integer = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = False
            Next k
        End If


    End Sub
    ''' <summary>
    ''' Removes every tr11 row whose link equals the current selection. If either combo box has no
    ''' selection, building the link throws, and LinkLabel1 catches that without any message.
    ''' </summary>
    Sub deletetransall1()
        Dim SQLconnection As New SqlServerCe.SqlCeConnection

        Dim SQLcommand As SqlServerCe.SqlCeCommand
        SQLconnection.ConnectionString = My.Settings.Test11ConnectionString
        SQLconnection.Open()
        SQLcommand = New SqlServerCe.SqlCeCommand
        SQLcommand.Connection = SQLconnection
        ' With a selected value of 3 and the item "Rent" the link is "3-Rent". Both insert methods
        ' build the same key, so rows inserted under a selection are deleted under that same
        ' selection.
        Dim link1 As String = ComboBox1.SelectedValue.ToString & "-" & ComboBox2.SelectedItem.ToString
        SQLcommand.CommandText = ("Delete from tr11 where link=@link")
        SQLcommand.Parameters.AddWithValue("@link", link1)
        SQLcommand.ExecuteNonQuery()

        SQLconnection.Close()
    End Sub

    ''' <summary>
    ''' Inserts a single row dated with DateTimePicker1's date.
    ''' </summary>
    Sub insert1()
        Using SQLconnection As New SqlServerCe.SqlCeConnection

            Dim SQLcommand As SqlServerCe.SqlCeCommand
            SQLconnection.ConnectionString = My.Settings.Test11ConnectionString
            SQLconnection.Open()
            SQLcommand = New SqlServerCe.SqlCeCommand
            SQLcommand.Connection = SQLconnection
            Dim link1 As String = ComboBox1.SelectedValue.ToString & "-" & ComboBox2.SelectedItem.ToString

            SQLcommand.CommandText = ("insert into tr11 (payee, date, amount, credit1,link) values (@payee,@date,@amount,@credit1,@link)")
            SQLcommand.Parameters.AddWithValue("@payee", TextBox1.Text)
            SQLcommand.Parameters.AddWithValue("@date", CStr(DateTimePicker1.Value.Date))
            ' Amounts are stored as strings. Convert.ToDecimal throws on non-numeric text, and
            ' Button1 reports that failure.
            SQLcommand.Parameters.AddWithValue("@amount", CStr(Convert.ToDecimal(TextBox2.Text)))
            SQLcommand.Parameters.AddWithValue("@credit1", CStr(Convert.ToDecimal(TextBox3.Text)))
            SQLcommand.Parameters.AddWithValue("@link", link1)
            SQLcommand.ExecuteNonQuery()

            SQLconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one row per month, starting at DateTimePicker1 and running through DateTimePicker2.
    ''' </summary>
    Sub insert11()
        Dim start As Date = DateTimePicker1.Value.Date
        ' DateDiff counts calendar-month boundaries, so 31 Jan to 1 Mar gives 2. The loop then
        ' tries 31 Jan, 28 or 29 Feb (AddMonths clamps the day) and 31 Mar. An end date before the
        ' start gives a negative count, and no rows are inserted.
        Dim months1 As Integer = CInt(DateDiff(DateInterval.Month, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date))
        For i As Integer = 0 To months1
            Dim duedate As Date = start.AddMonths(i)
            ' Dates after the end date are dropped, such as 31 Mar in the example above. Adding
            ' one day makes the end date itself count.
            If duedate < DateTimePicker2.Value.Date.AddDays(1) Then

                ' Each row gets its own connection and there is no transaction, so a failure
                ' partway through keeps the rows already inserted.
                Using SQLconnection As New SqlServerCe.SqlCeConnection

                    Dim SQLcommand As SqlServerCe.SqlCeCommand
                    SQLconnection.ConnectionString = My.Settings.Test11ConnectionString
                    SQLconnection.Open()
                    SQLcommand = New SqlServerCe.SqlCeCommand
                    SQLcommand.Connection = SQLconnection
                    Dim link1 As String = ComboBox1.SelectedValue.ToString & "-" & ComboBox2.SelectedItem.ToString

                    SQLcommand.CommandText = ("insert into tr11 (payee, date, amount, credit1,link) values (@payee,@date,@amount,@credit1,@link)")
                    SQLcommand.Parameters.AddWithValue("@payee", TextBox1.Text)
                    SQLcommand.Parameters.AddWithValue("@date", CStr(duedate))
                    SQLcommand.Parameters.AddWithValue("@amount", CStr(Convert.ToDecimal(TextBox2.Text)))
                    SQLcommand.Parameters.AddWithValue("@credit1", CStr(Convert.ToDecimal(TextBox3.Text)))
                    SQLcommand.Parameters.AddWithValue("@link", link1)
                    SQLcommand.ExecuteNonQuery()

                    SQLconnection.Close()
                End Using

            End If
        Next i
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            familyall1.Close()
        Catch ex As Exception

        End Try
        ' The family list is refilled after the modal dialog closes, so new members appear in
        ' ComboBox1.
        familyall1.ShowDialog()
        Me.Tblfam1TableAdapter.Fill(Me.DataSet1.tblfam1)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If MsgBox("Press yes to confirm or no to cancel", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then
            Try
                deletetransall1()
                MsgBox("All transactions deleted for this category", MsgBoxStyle.Information, "Information")
            Catch ex As Exception
                ' A failed delete exits without telling the user.
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A blank box becomes 0 only when the other box has text. If both are blank, the ElseIf
        ' below rejects the entry.
        If TextBox2.Text = "" AndAlso TextBox3.Text.Length > 0 Then
            TextBox2.Text = "0"
        End If
        If TextBox3.Text = "" AndAlso TextBox2.Text.Length > 0 Then
            TextBox3.Text = "0"
        End If

        If TextBox1.Text = "" Then
            MsgBox("Please enter description", MsgBoxStyle.Information, "Information")

        ElseIf TextBox2.Text.Length < 1 Or TextBox3.Text.Length < 1 Then
            MsgBox("Please enter expense or credit. Enter 0 if no expense or credit", MsgBoxStyle.Information, "Information")

        Else
            Dim selected1 As Boolean = True
            If ComboBox1.SelectedIndex < 0 Then
                selected1 = False
            End If

            If ComboBox2.SelectedIndex < 0 Then
                selected1 = False
            End If

            ' If either combo box has no selection, nothing is inserted and no message is shown.
            If selected1 = True Then
                Me.Cursor = Cursors.WaitCursor
                Try

                    ' When checked, one row is inserted per month over the date range; otherwise a
                    ' single row is inserted.
                    If CheckBox1.Checked = True Then
                        insert11()
                    Else
                        insert1()
                    End If

                    MsgBox("Transactions inserted", MsgBoxStyle.Information, "Information")

                Catch ex As Exception
                    ' Every exception from the inserts lands here, database errors included, and
                    ' the message names the numeric fields while adding ex.Message.
                    MsgBox("Expense and Credit must be numerical" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")

                End Try
            End If
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' An end date after today ticks the monthly option, and any other date clears it. The user
        ' can still change the checkbox afterwards.
        If DateTimePicker2.Value.Date > Now.Date Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            insertsalaryall1.Close()
        Catch ex As Exception

        End Try
        ' These forms open non-modally inside MDIParent1, unlike the family dialog, which blocks
        ' this form.
        insertsalaryall1.MdiParent = MDIParent1
        insertsalaryall1.Show()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            targets1.Close()
        Catch ex As Exception

        End Try
        targets1.MdiParent = MDIParent1
        targets1.Show()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            transall11.Close()
        Catch ex As Exception

        End Try
        transall11.MdiParent = MDIParent1
        transall11.Show()
    End Sub
End Class
