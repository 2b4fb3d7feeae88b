''' <summary>
''' Collects bank accounts in a grid, fills defaults for blank cells, and rejects rows that still
''' have blanks. It then marks each row Yes or No in column 10 for automatic import, saves the
''' balances table and opens the next MDI child forms. Button1_Click runs these steps in order:
''' checkbanks, check121, defaults, blank scan, support marking, Update, loadaccounts, refill, open
''' forms, close. Other grid handlers delete a row through column 9, pick a date for column 4 from a
''' dialog and mask columns 1 and 6. The grid's last row is treated as the empty new-row
''' placeholder, so each loop stops at Count - 2.
''' </summary>
Public Class ball12
    Private Sub ball12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Banksall1TableAdapter.Fill(Me.DataSet1.banksall1)
        Accounttype1TableAdapter.Fill(Me.DataSet1.accounttype1)
        Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
        Tbalances11TableAdapter.Fill(Me.DataSet1.tbalances11)
        ' A RowCount of 1 means only the placeholder row exists, so column 10 is hidden until
        ' Button1_Click fills it.
        If DataGridView1.RowCount > 1 Then
        Else
            DataGridView1.Columns(10).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Puts "Other" into a blank account type (column 2) or bank (column 7). Those rows then pass
    ''' the blank scan and fall to the final Else of the bank chain, which marks them "No".
    ''' </summary>
    Sub checkbanks()
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            If DataGridView1.Rows(i).Cells(2).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(2).Value = "Other"
            End If
            If DataGridView1.Rows(i).Cells(7).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(7).Value = "Other"
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' This runs before check121, so the checker sees "Other" in place of blank type and bank
        ' cells.
        checkbanks()

        Dim chk As New checkbank1

        ' When check121 returns False, the handler stops before any default is written or anything
        ' is saved.
        If chk.check121(DataGridView1) = False Then
            Exit Sub
        End If



        ' Only the placeholder row is left. Yes closes the wizard, and No returns to editing.
        If DataGridView1.RowCount = 1 Then
            If MsgBox("No account added. Press yes to cancel the wizard.", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then
                Me.Close()
            End If
            Exit Sub
        End If

        Dim errors1 As String = ""

        ' Blank balance becomes "0", blank date becomes today, and columns 5 and 6 become "na".
        ' These cells can therefore never appear in the blank report below.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            If DataGridView1.Rows(i).Cells(3).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(3).Value = "0"
            End If
            If DataGridView1.Rows(i).Cells(4).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(4).Value = Date.Now.Date
            End If
            If DataGridView1.Rows(i).Cells(5).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(5).Value = "na"
            End If
            If DataGridView1.Rows(i).Cells(6).Value.ToString = "" Then
                DataGridView1.Rows(i).Cells(6).Value = "na"
            End If
        Next

        ' The last column is left out of the scan. Positions are reported 1-based, so i = 0 and j
        ' = 8 gives "Row 1 Column 9".
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            For j As Integer = 0 To DataGridView1.ColumnCount - 2
                If DataGridView1.Rows(i).Cells(j).Value.ToString = "" Then
                    errors1 = errors1 + "Row " & i + 1 & " Column " & j + 1 & vbCrLf
                End If
            Next
        Next


        If errors1.Length > 0 Then
            errors1 = "All fields marked with * are required. Error in following cells." & vbCrLf & errors1
            MsgBox(errors1, MsgBoxStyle.Information, "Information")
            Exit Sub
        End If


        Dim output As String = ""

        Dim bank1 As String = ""
        Dim acctype As String

        ' The bank in column 7 picks the rule. The first two names must match exactly, the later
        ' ones by substring, and the first match wins. The account type is upper-cased and
        ' searched for a keyword. For example, "Credit Card" in a branch that needs CREDIT becomes
        ' "CREDIT CARD" and gets "Yes", while "Savings" there gets "No".
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            bank1 = DataGridView1.Rows(i).Cells(7).Value.ToString
            acctype = DataGridView1.Rows(i).Cells(2).Value.ToString
            Dim acctname As String = DataGridView1.Rows(i).Cells(0).Value.ToString
            If bank1 = "State Bank of India" Then
                If acctype.ToUpper.Contains("SAVINGS") Then
                    output = acctname & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(i).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(i).Cells(10).Value = "No"
                    output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
                End If
            ElseIf bank1 = "ICICI Bank" Then
                If acctype.ToUpper.Contains("SAVINGS") Then
                    output = acctname & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(i).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(i).Cells(10).Value = "No"
                    output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
                End If
            ElseIf bank1.Contains("Axis") Then
                If acctype.ToUpper.Contains("OPERATIVE") OrElse acctype.ToUpper.Contains("TERM") Then
                    output = acctname & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(i).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(i).Cells(10).Value = "No"
                    output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
                End If
            ElseIf bank1.Contains("America") Then
                If acctype.ToUpper.Contains("CREDIT") Then
                    output = acctname & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(i).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(i).Cells(10).Value = "No"
                    output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
                End If
            ElseIf bank1.Contains("Fargo") Then
                output = acctname & " is supported for automatic import." & vbCrLf
                DataGridView1.Rows(i).Cells(10).Value = "Yes"


            ElseIf bank1.Contains("Chase") Then
                If acctype.ToUpper.Contains("CREDIT") Then
                    output = acctname & " is supported for automatic import." & vbCrLf
                    DataGridView1.Rows(i).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(i).Cells(10).Value = "No"
                    output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
                End If
            Else
                DataGridView1.Rows(i).Cells(10).Value = "No"
                output = acctname & " is not supported for automatic import.Please try manual import or automated import." & vbCrLf
            End If
        Next

        ' The column is shown again here because it was hidden on load when there were no rows.
        DataGridView1.Columns(10).Visible = True


        Try
            ' Changes to tbalances1 are written first, then loadaccounts runs, then the table is
            ' refilled from the database. Any exception in this block shows the message and
            ' returns before the form closes.
            Tbalances1TableAdapter.Update(DataSet1.tbalances1)
            Dim acc1 As New classacc1
            acc1.loadaccounts()

            Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)


            ' When checkall1 is True, automatic1 is opened. Any earlier instance is closed first,
            ' with errors ignored, before the MDI parent is set and the form is shown.
            If chk.checkall1(DataGridView1) = True Then
                Try
                    automatic1.Close()
                Catch ex As Exception

                End Try
                automatic1.MdiParent = MDIParent1
                automatic1.Show()
            End If


            ' Exactly one of importall1 or transall1 opens, depending on checkalls1. It may open
            ' alongside automatic1.
            If chk.checkalls1(DataGridView1) = False Then

                Try
                    importall1.Close()
                Catch ex2 As Exception

                End Try

                importall1.MdiParent = MDIParent1
                importall1.Show()

            Else

                Try
                    transall1.Close()
                Catch ex4 As Exception

                End Try
                transall1.MdiParent = MDIParent1
                transall1.Show()
            End If

        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
            Exit Sub
        End Try

        Try
            ' The form closes only after a successful save, so a failed one keeps the accounts entered.
            Me.Close()
        Catch ex3 As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A click on column 9 deletes the account named in column 0 after a Yes. RowIndex &gt;= 0
    ''' excludes the header row. The table is refilled whether or not the deletion was confirmed.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If e.ColumnIndex = 9 AndAlso e.RowIndex >= 0 Then
                Dim accdelete As New acct1
                If MsgBox("Press yes to confirm or no to cancel", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then
                    accdelete.deletecolact1(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
                End If
                Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)
            End If

        Catch ex As Exception
            MsgBox("Error connecting to database" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' A click in column 4 opens the datetime1 dialog. Only an OK result writes the picked date,
    ''' with its time part dropped, and any error is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Try

            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
                datetime1.StartPosition = FormStartPosition.CenterScreen
                If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only data rows are painted here: the header row (-1) and the trailing placeholder row
        ' are excluded.
        If e.RowIndex >= 0 AndAlso e.RowIndex < DataGridView1.RowCount - 1 Then


            ' All parts except the content foreground are painted, then asterisks are drawn in
            ' place of the text. Handled stops the default painting, so the stored value stays
            ' unchanged and hidden.
            If e.ColumnIndex = 6 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                Dim g As Graphics = e.Graphics
                g.DrawString("*****", Me.Font, Brushes.Black, e.CellBounds)
                e.Handled = True
            End If
            If e.ColumnIndex = 1 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                Dim g As Graphics = e.Graphics
                g.DrawString("*****", Me.Font, Brushes.Black, e.CellBounds)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Shows the raw RowCount, which includes the placeholder row.
        MsgBox(DataGridView1.RowCount)
    End Sub




    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
    End Sub

    ''' <summary>
    ''' Fires when a typed value can't be stored in a cell, for example text in the balance column.
    ''' The error text is cleared, so no error icon stays on the cell.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox("All Fields are required. Balance must be numeric.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Marking Enter as handled skips the grid's own KeyDown processing of that key.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyData = Keys.Enter Then
            e.Handled = True
        End If

    End Sub
End Class
