''' <summary>
''' A Windows Forms screen for editing account rows bound to the tbalances1 table, with account
''' types and banks loaded as lookup tables. Button1 saves the grid: it fills blanks with defaults,
''' rejects any row with an empty cell, makes credit balances negative, and marks column 10 Yes or
''' No for automatic import from the bank name and account type. It then writes the table back and
''' reloads it. updateall1 repeats the blank checks and marking, saves, and reports whether any row
''' qualifies; Button3 needs it to succeed before it opens the automatic import form. Other handlers
''' reopen shared MDI child forms, hide sensitive columns, pick dates and delete rows.
''' </summary>
Public Class ball1
    Public currow As Integer
    Public curcol1 As Integer

    Private Sub ball1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub ball1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the form is opened on its own rather than inside the MDI parent, the links that
        ' close it and open the import form are hidden.
        If Me.TopLevel = True Then
            LinkLabel2.Visible = False
            LinkLabel3.Visible = False
        End If
        Accounttype1TableAdapter.Fill(Me.DataSet1.accounttype1)
        Banksall1TableAdapter.Fill(Me.DataSet1.banksall1)
        Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
        ' A grid with one row is treated as having no saved accounts, so Button3 stays off until a
        ' successful save in Button1 or updateall1 enables it.
        If DataGridView1.Rows.Count = 1 Then
            Button3.Enabled = False
        End If
        ' The import-status column stays hidden until Button1 has filled it for every row.
        If DataGridView1.RowCount = 1 Then
            DataGridView1.Columns(10).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces an empty account type (column 2) or bank (column 7) with "Other", so neither cell
    ''' fails the required-field check in Button1. A blank bank then falls to the final Else of the
    ''' bank matching and is marked "No".
    ''' </summary>
    Public Sub checkbanks()
        Dim c As Integer
        ' Stops one row before the end, like most loops here, so the grid's last row is never
        ' touched.
        For c = 0 To DataGridView1.Rows.Count - 2
            If DataGridView1.Rows(c).Cells(2).Value.ToString = "" Then
                DataGridView1.Rows(c).Cells(2).Value = "Other"
            End If
            If DataGridView1.Rows(c).Cells(7).Value.ToString = "" Then
                DataGridView1.Rows(c).Cells(7).Value = "Other"
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        checkbanks()
        Dim status1 As String
        Dim chk As New checkbank1
        Dim message As String
        ' The save stops silently when checkbank1.check1 rejects the grid; nothing is written.
        If chk.check1(DataGridView1) = False Then Return
        message = ""
        'check all fields are not empty
        Try
            Dim j As Integer
            For j = 0 To DataGridView1.Rows.Count - 1
                ' Defaults: balance 0, date today, and "na" for columns 5 and 6, so these four
                ' columns never block the save.
                If DataGridView1.Rows(j).Cells(3).Value.ToString = "" Then DataGridView1.Rows(j).Cells(3).Value = "0"
                If DataGridView1.Rows(j).Cells(4).Value.ToString = "" Then DataGridView1.Rows(j).Cells(4).Value = DateTime.Now.Date
                If DataGridView1.Rows(j).Cells(5).Value.ToString = "" Then DataGridView1.Rows(j).Cells(5).Value = "na"
                If DataGridView1.Rows(j).Cells(6).Value.ToString = "" Then DataGridView1.Rows(j).Cells(6).Value = "na"
            Next
        Catch ex As Exception
        End Try
        Dim l, m As Integer
        For l = 0 To DataGridView1.Rows.Count - 2
            ' Every column but the last is required. Positions are reported one-based, so a blank
            ' third cell in the first row adds "Row 1 Column 3".
            For m = 0 To DataGridView1.ColumnCount - 2
                If DataGridView1.Rows(l).Cells(m).Value.ToString = "" Then
                    message = message + "Row " + CStr(l + 1) + " Column " + CStr(m + 1) + vbCrLf
                End If
            Next
        Next
        ' One blank cell aborts the whole save before anything is changed in the table.
        If message.Length > 0 Then
            message = "All fields marked with * are required. Error in following cells." + vbCrLf + message
            MsgBox(message, MsgBoxStyle.Information, "Information")
            Return
        End If
        Dim name0 As String
        status1 = ""
        name0 = ""
        Dim bal1 As Double
        Dim acctype As String
        Dim r As Integer
        ' A balance on any account whose type contains "credit" is saved negative. For example,
        ' 500 entered becomes -500, and a later Update keeps it at -500.
        For r = 0 To DataGridView1.Rows.Count - 2
            bal1 = Convert.ToDouble(DataGridView1.Rows(r).Cells(3).Value.ToString())
            acctype = DataGridView1.Rows(r).Cells(2).Value.ToString()
            If acctype.ToLower.Contains("credit") Then
                bal1 = -Math.Abs(bal1)
                DataGridView1.Rows(r).Cells(3).Value = bal1
            End If
        Next
        Dim s As Integer
        For s = 0 To DataGridView1.Rows.Count - 2
            'check all banks with bank in list for auto import
            Dim bank1, acctype1 As String
            ' Bank names are matched in branch order and the first match wins. The first two are
            ' exact, case-sensitive comparisons; the rest are case-sensitive substring tests.
            ' Account types are upper-cased first, so their match ignores case. Example: an
            ' exactly matched bank with type "Savings Account" contains "SAVINGS" and gets "Yes",
            ' while type "Current" gets "No".
            bank1 = DataGridView1.Rows(s).Cells(7).Value.ToString
            acctype1 = DataGridView1.Rows(s).Cells(2).Value.ToString
            name0 = DataGridView1.Rows(s).Cells(0).Value.ToString
            If bank1 = "State Bank of India" Then
                If acctype1.ToUpper.Contains("SAVINGS") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(s).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(s).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1 = "ICICI Bank" Then
                If acctype1.ToUpper.Contains("SAVINGS") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(s).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(s).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("Axis") Then
                ' For this bank either keyword qualifies. A type such as "Term Deposit" contains
                ' "TERM" and is marked "Yes".
                If acctype1.ToUpper.Contains("OPERATIVE") OrElse _
                acctype1.ToUpper.Contains("TERM") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(s).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(s).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("America") Then
                If acctype1.ToUpper.Contains("CREDIT") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(s).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(s).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("Fargo") Then
                status1 = name0 & " is supported for automatic import." & vbCrLf
                DataGridView1.Rows(s).Cells(10).Value = "Yes"
            ElseIf bank1.Contains("Chase") Then
                If acctype1.ToUpper.Contains("CREDIT") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(s).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(s).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            Else
                DataGridView1.Rows(s).Cells(10).Value = "No"
                status1 = name0 & " is not supported for automatic import." + _
                "Please try manual import or automated import." + vbCrLf
            End If
        Next
        ' Shown now that every row has a Yes or No value.
        DataGridView1.Columns(10).Visible = True
        Try
            ' Update writes the table's added, changed and deleted rows. classacc1.loadaccounts
            ' runs after that write and before the refill, so it sees the saved rows. The refill
            ' makes the grid show what was stored, including the negated credit balances.
            Tbalances1TableAdapter.Update(Me.DataSet1.tbalances1)
            Dim acc1 As New classacc1
            acc1.loadaccounts()
            Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
            Button3.Enabled = True
        Catch ex As Exception
            ' On any failure Button3 keeps its earlier state and the error text is shown.
            MsgBox("Error connecting to database" + vbCrLf + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    ''' <summary>
    ''' Marks import support the same way Button1 does and saves, but without checkbanks, check1,
    ''' the credit sign change or the defaults for columns 5 and 6. Returns True only when the save
    ''' succeeds and at least one row is "Yes". Example: two rows marked "No" and "Yes" return True;
    ''' if both are "No", a message is shown and False is returned.
    ''' </summary>
    Public Function updateall1() As Boolean
        Dim status1 As String
        Dim message As String
        Dim anysupported1 As Boolean
        anysupported1 = False
        message = ""
        'check all fields are not empty
        Dim j, c As Integer
        ' Unlike Button1, this fill loop stops one row before the end and has no exception guard.
        For j = 0 To DataGridView1.Rows.Count - 2
            If DataGridView1.Rows(j).Cells(3).Value.ToString = "" Then DataGridView1.Rows(j).Cells(3).Value = "0"
            If DataGridView1.Rows(j).Cells(4).Value.ToString = "" Then DataGridView1.Rows(j).Cells(4).Value = DateTime.Now.Date
        Next
        Dim l, m As Integer
        For l = 0 To DataGridView1.Rows.Count - 2
            For m = 0 To DataGridView1.ColumnCount - 2
                If DataGridView1.Rows(l).Cells(m).Value.ToString = "" Then
                    ' Rows are reported zero-based with no column, and once per blank cell, so two
                    ' blanks in the first row add "Row 0" twice.
                    message = message & "Row " & l & vbCrLf
                End If
            Next
        Next
        If message.Length > 0 Then
            message = "All fields are required. Error in following rows." & vbCrLf & message
            MsgBox(message, MsgBoxStyle.Information, "Information")
            Return False
        End If
        Dim name0 As String
        status1 = ""
        name0 = ""
        ' Same bank and type rules as in Button1; anysupported1 turns True at the first row marked
        ' "Yes" and stays True.
        For c = 0 To DataGridView1.Rows.Count - 2
            Dim bank1, acctype1 As String
            bank1 = DataGridView1.Rows(c).Cells(7).Value.ToString
            acctype1 = DataGridView1.Rows(c).Cells(2).Value.ToString
            name0 = DataGridView1.Rows(c).Cells(0).Value.ToString
            If bank1 = "State Bank of India" Then
                If acctype1.ToUpper.Contains("SAVINGS") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(c).Cells(10).Value = "Yes"
                    anysupported1 = True
                Else
                    DataGridView1.Rows(c).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1 = "ICICI Bank" Then
                If acctype1.ToUpper.Contains("SAVINGS") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(c).Cells(10).Value = "Yes"
                    anysupported1 = True
                Else
                    DataGridView1.Rows(c).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("Axis") Then
                If acctype1.ToUpper.Contains("OPERATIVE") OrElse _
                acctype1.ToUpper.Contains("TERM") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    anysupported1 = True
                    DataGridView1.Rows(c).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(c).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("America") Then
                If acctype1.ToUpper.Contains("CREDIT") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(c).Cells(10).Value = "Yes"
                    anysupported1 = True
                Else
                    DataGridView1.Rows(c).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            ElseIf bank1.Contains("Fargo") Then
                status1 = name0 & " is supported for automatic import." & vbCrLf
                anysupported1 = True
                DataGridView1.Rows(c).Cells(10).Value = "Yes"
            ElseIf bank1.Contains("Chase") Then
                If acctype1.ToUpper.Contains("CREDIT") Then
                    status1 = name0 & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(c).Cells(10).Value = "Yes"
                    anysupported1 = True
                Else
                    DataGridView1.Rows(c).Cells(10).Value = "No"
                    status1 = name0 & " is not supported for automatic import." + _
                    "Please try manual import or automated import." + vbCrLf
                End If
            Else
                DataGridView1.Rows(c).Cells(10).Value = "No"
                status1 = name0 & " is not supported for automatic import." + _
                "Please try manual import or automated import." + vbCrLf
            End If
        Next
        Try
            Tbalances1TableAdapter.Update(Me.DataSet1.tbalances1)
            Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
            Button3.Enabled = True
        Catch ex As Exception
            ' A database failure returns False with no message, so Button3 does nothing visible.
            Return False
        End Try
        ' Reached only after a successful save, so this notice never follows a failed write.
        If anysupported1 = False Then
            MsgBox("Your accounts are not supported for auto import of your transactions. Please check for updates for updated versions which may support auto import from your accounts.", MsgBoxStyle.Information, "Information")
        End If
        Return anysupported1
    End Function

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim delact1 As acct1
        Try
            ' Column 9 acts as a delete button; clicks on the header row (index -1) are ignored.
            If e.ColumnIndex = 9 AndAlso e.RowIndex >= 0 Then
                delact1 = New acct1
                If MsgBox("Press yes to confirm or no to cancel", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then
                    ' The row is identified only by the text of its first column.
                    delact1.deletecolact1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
                End If
                ' The table is reloaded whether the user confirmed or cancelled.
                Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
            End If
        Catch ex As Exception
            MsgBox("Error connecting to database" + vbCrLf + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim calcall1 As New calcallbal1
            ' Recalculates account data through calcallbal1, then reloads the grid; any error is
            ' ignored and the grid keeps its old contents.
            calcall1.updateaccts()
            Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        ' The help text comes from helpall1.editaccounts and is shown in a modal dialog.
        help1.RichTextBox1.Text = New helpall1().editaccounts()
        help1.ShowDialog()
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Try
            ' The date column is read-only, so this dialog is the only way to change the date in
            ' the grid. The picked date is written only when the dialog is closed with OK.
            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
                datetime1.StartPosition = FormStartPosition.CenterScreen
                If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
                ' Only the date part is stored; the picker's time of day is dropped.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Skips header cells (index -1) and the grid's last row.
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.DataGridView1.RowCount - 1 Then
            If e.ColumnIndex = 1 Then
                ' Paints background, borders and selection but no text, then draws a fixed
                ' "*****". The real value stays in the cell, and its length is hidden too.
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)

                Dim g As Graphics = e.Graphics
                g.DrawString("*****", Me.Font, Brushes.Black, e.CellBounds)
                ' Marks the cell as painted so the grid does not draw the real value over the
                ' mask.
                e.Handled = True
            End If
            ' Column 6 is masked the same way as column 1.
            If e.ColumnIndex = 6 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)

                Dim g As Graphics = e.Graphics
                g.DrawString("*****", Me.Font, Brushes.Black, e.CellBounds)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' The same message is shown for every data error, whatever the column or cause.
        MsgBox("All Fields are required. Balance must be numeric.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If updateall1() = True Then
            Dim check1bank As New checkbank1
            ' The automatic import form opens only when updateall1 has saved with at least one
            ' supported row and checkbank1.checkall1 also accepts the grid.
            If check1bank.checkall1(DataGridView1) = True Then
                Try
                    ' Closing first makes the default instance reopen as a new form under the MDI
                    ' parent; an error from the close is ignored.
                    automatic1.Close()
                Catch ex As Exception
                End Try
                automatic1.MdiParent = MDIParent1
                automatic1.Show()
            Else
                MsgBox("Either you did not enter account settings or you may not have supported accounts.", MsgBoxStyle.Information, "Information")
            End If
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Visible only when the form is hosted rather than top-level.
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Same close-then-reopen pattern as Button3, for the autoimport1 form.
            autoimport1.Close()
        Catch ex As Exception
        End Try
        autoimport1.MdiParent = MDIParent1
        autoimport1.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Same close-then-reopen pattern for temptr1.
            temptr1.Close()
        Catch ex As Exception
        End Try
        temptr1.MdiParent = MDIParent1
        temptr1.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Same pattern for web12, which is also centred on the screen.
            web12.Close()
        Catch ex As Exception
        End Try
        web12.MdiParent = MDIParent1
        web12.StartPosition = FormStartPosition.CenterScreen
        web12.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            ' Same pattern for importall1.
            importall1.Close()
        Catch ex As Exception
        End Try
        importall1.MdiParent = MDIParent1
        importall1.Show()
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' Highlights the cell while it is being edited.
        e.CellStyle.BackColor = Color.LightBlue
        ' Editing controls can be reused between cells, so the handler is removed before it is
        ' added again; this keeps one KeyDown handler per control.
        RemoveHandler e.Control.KeyDown, AddressOf DataGridView1cell_KeyDown
        AddHandler e.Control.KeyDown, AddressOf DataGridView1cell_KeyDown
    End Sub

    Private Sub DataGridView1cell_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' KeyData equals Keys.Enter only when no modifier key is held, so Shift+Enter or
        ' Ctrl+Enter are not marked handled here.
        If e.KeyData = Keys.Enter Then
            e.Handled = True
        End If
        If e.KeyData = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    Private Sub cell_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim code1 As Int16
        code1 = Asc(e.KeyChar)
        If code1 = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' Same Enter suppression at grid level for when no cell is being edited.
        If e.KeyData = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        ' Character code 13 is the carriage return sent by Enter, so the key press is also
        ' consumed.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

End Class
