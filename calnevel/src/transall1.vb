' Edits a register of transactions bound to DataSet1.tr1, and writes that table back through its
' adapter from the save button, before a row is deleted, and when the form closes. Grid clicks are
' routed by column index: column 12 deletes a row by the id in column 0, column 5 opens or picks
' an attached file, columns 2 and 3 open an addcategory1 dialog that exchanges values through
' My.Settings, and column 6 takes a date from a picker. Link labels reopen other forms as MDI
' children. Failed saves and deletes are reported in a message box rather than rethrown.
Imports System.Data.SqlServerCe
Public Class transall1

    Private Sub transall1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Pending grid edits are saved before changetax1 reloads its rules and tax data, so
            ' the reload reads the saved rows. If Update throws, the reload is skipped. The
            ' handler never sets e.Cancel, so the form closes either way.
            Tr1TableAdapter.Update(DataSet1.tr1)

            Dim ctax1 As New changetax1
            ctax1.loadtrrules1()
            ctax1.loadtrtax1()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset on the failure path too, since the reset in the Try block
            ' is not reached.
            Me.Cursor = Cursors.Default
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")
        End Try

    End Sub

    Private Sub transall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only tr1 is written back by this form; the tax, category1 and tbalances11 tables are
        ' loaded here and never saved from it.
        Me.TaxTableAdapter.Fill(Me.DataSet1.tax)
        Me.Category1TableAdapter.Fill(Me.DataSet1.category1)
        Me.Tbalances11TableAdapter.Fill(Me.DataSet1.tbalances11)
        Me.Tr1TableAdapter.Fill(Me.DataSet1.tr1)

        ' Fill mode stretches the columns to share the grid's full width.
        Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            Tr1TableAdapter.Update(DataSet1.tr1)

        Catch ex As Exception
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")


        End Try

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Try

            ' Column 12 acts as a delete button. RowIndex of -1 is the header row, so header
            ' clicks are ignored.
            If e.ColumnIndex = 12 AndAlso e.RowIndex >= 0 Then
                Dim db1 = New database1
                ' Edits to other rows are saved first, as on closing, because the refill below
                ' (ClearBeforeFill is True) would drop them.
                Tr1TableAdapter.Update(DataSet1.tr1)
                ' The text in column 0 is converted to the integer id, so "17" becomes 17. A row
                ' with no id yet throws, and the error is shown in the message box below.
                db1.deletecol(CInt(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString))

                ' Refill so the deleted row leaves the grid.
                Tr1TableAdapter.Fill(DataSet1.tr1)

            End If

        Catch ex As Exception
            MsgBox("error connecting to database. " + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Try
            ' Column 5 holds a file path. A Yes result opens that path, No lets the user pick a
            ' new file, and any other result changes nothing.
            If e.ColumnIndex = 5 Then


                Dim msgform1 As New frmmessage1
                msgform1.title1 = "Attachment Link Options"
                msgform1.b1 = "View"
                msgform1.b2 = "Attach"
                msgform1.l1 = "Select View to view existing file or Attach to attach a new file."
                msgform1.settext1()

                Select Case msgform1.ShowDialog
                    Case DialogResult.Yes

                        Try
                            ' Starting a document path opens it with its associated program. A
                            ' missing or empty path throws and is reported by the inner catch.
                            System.Diagnostics.Process.Start(DataGridView1.Rows(e.RowIndex).Cells(5).Value.ToString)
                        Catch ex As Exception
                            MsgBox("Invalid file, please change the file location", MsgBoxStyle.Information, "Information")

                        End Try


                    Case DialogResult.No


                        Dim OFD As New OpenFileDialog
                        With OFD
                            .Title = "Please select the scanned image"
                            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                        End With

                        If OFD.ShowDialog = DialogResult.OK Then
                            ' Only the grid cell changes here; the new path reaches the database
                            ' on the next Update.
                            DataGridView1.Rows(e.RowIndex).Cells(5).Value = OFD.FileName

                        End If
                End Select
                Button1.Focus()

            End If


            ' The current category and account are placed in My.Settings before the dialog opens.
            ' After it closes, the values are read back from there into the cells and then
            ' cleared, so a later open starts from empty values. A row with an empty payee opens
            ' no dialog.
            If e.ColumnIndex = 3 Then
                Dim addcat1 As New addcategory1
                addcat1.payee1 = Me.DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString
                addcat1.accounts1 = Me.DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString
                addcat1.category1 = Me.DataGridView1.Rows(e.RowIndex).Cells(3).Value.ToString
                My.Settings.category1 = CStr(DataGridView1.Rows(e.RowIndex).Cells(3).Value)
                My.Settings.account1 = CStr(DataGridView1.Rows(e.RowIndex).Cells(2).Value)
                My.Settings.Save()

                If addcat1.payee1.Length > 0 Then
                    addcat1.ShowDialog()
                    Me.DataGridView1.Rows(e.RowIndex).Cells(3).Value = My.Settings.category1
                    DataGridView1.Rows(e.RowIndex).Cells(2).Value = My.Settings.account1
                    My.Settings.account1 = ""
                    My.Settings.category1 = ""
                    My.Settings.Save()

                End If

            End If
            ' For the account column, the dialog receives the row id and has its Button1 and
            ' ComboBox1 disabled. Only the account is read back from My.Settings.
            If e.ColumnIndex = 2 Then
                Dim addcat1 As New addcategory1
                addcat1.payee1 = Me.DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString
                addcat1.id = Convert.ToInt32(Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
                addcat1.Button1.Enabled = False
                addcat1.ComboBox1.Enabled = False
                If addcat1.payee1.Length > 0 Then
                    addcat1.ShowDialog()
                    DataGridView1.Rows(e.RowIndex).Cells(2).Value = My.Settings.account1
                    My.Settings.account1 = ""
                    My.Settings.Save()

                End If
            End If
            If e.ColumnIndex = 0 Then

            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Closing first disposes the default form instance, so the next access creates a fresh
            ' one that loads again. Errors from closing a form that was never shown are ignored.
            report1.Close()
        Catch ex As Exception

        End Try
        report1.MdiParent = MDIParent1
        report1.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Uses the same close-then-reshow pattern as report1.
            categoryb1.Close()

        Catch ex As Exception

        End Try
        categoryb1.MdiParent = MDIParent1
        categoryb1.Show()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Uses the same close-then-reshow pattern as report1.
            budgetr1.Close()
        Catch ex As Exception

        End Try
        budgetr1.MdiParent = MDIParent1
        budgetr1.Show()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try

            ' Uses the same close-then-reshow pattern as report1.
            tsplitsall1.Close()
        Catch ex As Exception

        End Try

        tsplitsall1.MdiParent = MDIParent1
        tsplitsall1.Show()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            ' Uses the same close-then-reshow pattern as report1.
            prules1.Close()
        Catch ex As Exception

        End Try
        prules1.MdiParent = MDIParent1
        prules1.Show()
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Column 6 takes its date from the datetime1 dialog. Cancelling leaves the cell unchanged,
        ' and only the date part is stored.
        If e.ColumnIndex = 6 AndAlso e.RowIndex >= 0 Then
            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' A future pick is replaced with today, so choosing tomorrow stores today's date after
            ' the message.
            If datetime1.DateTimePicker1.Value.Date > Now.Date Then
                MsgBox("Only Past transactions can be entered into transaction register.", MsgBoxStyle.Information, "Information")
                datetime1.DateTimePicker1.Value = Now.Date
            End If
            DataGridView1.Rows(e.RowIndex).Cells(6).Value = datetime1.DateTimePicker1.Value.Date
        End If
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops the grid from showing its default error dialog
    ''' for values that fail to convert.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub
End Class
