' Stages imported transactions in a grid bound to the temptr1 table and passes them on for import.
' On load it rebuilds the tempvendor1 list from the distinct payees in tr1, empties temptr1 and
' fills every table adapter, so the grid starts empty. When Button1 is clicked, blank amount and
' credit cells become "0" and every other cell must be filled. validateandload then saves the grid
' and calls importall1, which copies the rows into temptr12 with consecutive fitid values, clears
' temptr1 and runs importrules1.updateall. The vendor box and the two links add vendors or open
' other MDI child forms.
Imports System.Data.SqlServerCe
Public Class temptr1

    Private Sub temptr1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Returns False only when saving the grid fails. If importing fails, the message is shown but
    ''' True is still returned, so Button1 closes the form.
    ''' </summary>
    Public Function validateandload() As Boolean
        Dim k As Integer

        ' Stops at Rows.Count - 2 to skip the last row, which is the grid's blank new-row
        ' placeholder when adding is enabled. Button1 and importall1 use the same bound.
        For k = 0 To DataGridView1.Rows.Count - 2

            If DataGridView1.Rows(k).Cells(4).Value.ToString = "" Then
                DataGridView1.Rows(k).Cells(4).Value = "0"

            End If


            If DataGridView1.Rows(k).Cells(5).Value.ToString = "" Then
                DataGridView1.Rows(k).Cells(5).Value = "0"

            End If

        Next

        Try

            ' If saving the grid fails, the message is shown and False is returned without
            ' importing, so the caller keeps the form and its rows open.
            Temptr1TableAdapter.Update(Me.DataSet1.temptr1)

        Catch ex As Exception
            MsgBox("Database error." + ex.Message, MsgBoxStyle.Information, "Information")
            Return False
        End Try
        Try
            importall1()
            Try
                ' transall1 is closed before it is shown again, so it opens fresh after the
                ' import. Any error from closing it is ignored.
                transall1.Close()

            Catch ex As Exception

            End Try
            ' A count of 1 means only the placeholder row is present, so transall1 opens only when
            ' at least one real row was imported.
            If DataGridView1.Rows.Count > 1 Then


                transall1.MdiParent = MDIParent1
                transall1.Show()
            End If

        Catch ex As Exception
            MsgBox("Database error." + ex.Message, MsgBoxStyle.Information, "Information")

        End Try
        Return True
    End Function


    Private Sub temptr1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before Tempvendor1TableAdapter.Fill, so the vendor list that gets bound is the one
        ' just rebuilt from tr1.
        loadvendors1()

        Try
            Dim db1 As database1 = New database1
            ' Leftover staged rows are deleted so the temptr1 fill below loads an empty grid. Any
            ' failure here is ignored.
            db1.insertdata1("Delete from temptr1")


        Catch ex As Exception

        End Try

        Me.Tempvendor1TableAdapter.Fill(Me.DataSet1.tempvendor1)
        Me.Tr1TableAdapter.Fill(Me.DataSet1.tr1)
        Me.Category1TableAdapter.Fill(Me.DataSet1.category1)
        Me.Tbalances11TableAdapter.Fill(Me.DataSet1.tbalances11)
        Me.Temptr1TableAdapter.Fill(Me.DataSet1.temptr1)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        ' Only clicks on the date column (index 6) are handled, and RowIndex >= 0 leaves out
        ' header clicks.
        If e.ColumnIndex = 6 AndAlso e.RowIndex >= 0 Then

            ' Cancelling the picker leaves the cell as it was.
            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' A future date is replaced with today's date, and today's date is then written to the
            ' cell instead of being rejected.
            If datetime1.DateTimePicker1.Value.Date > Now.Date Then
                MsgBox("Only Past transactions can be entered into transaction register.", MsgBoxStyle.Information, "Information")
                datetime1.DateTimePicker1.Value = Now.Date

            End If
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For r = 0 To DataGridView1.Rows.Count - 2

            If DataGridView1.Rows(r).Cells(4).Value.ToString = "" Then
                DataGridView1.Rows(r).Cells(4).Value = "0"

            End If


            If DataGridView1.Rows(r).Cells(5).Value.ToString = "" Then
                DataGridView1.Rows(r).Cells(5).Value = "0"

            End If

        Next
        ' Checks every column of each row and stops at the first empty cell. Because amount and
        ' credit were zero-filled just above, they can never trigger this message.
        For i = 0 To DataGridView1.Rows.Count - 2
            For j = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Rows(i).Cells(j).Value.ToString = "" Then
                    MsgBox("All fields are required.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
            Next

        Next
        If validateandload() Then Me.Close()
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox("All Fields are required.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        ' Clears any error text and shows one generic message for every conversion or validation
        ' error in the grid.
        e.Cancel = False

    End Sub
    Public Sub importall1()
        Dim mi1 As moneyimport1 = New moneyimport1
        ' Gives each row a fitid one higher than the last. For example, if getidcnt1 returns 10,
        ' three rows get 11, 12 and 13.
        Dim fitid1 As Integer = mi1.getidcnt1() + 1
        Dim db1 As database1 = New database1
        ' temptr12 is emptied first so it holds only this batch when updateall runs.
        db1.insertdata1("Delete from temptr12")

        For i = 0 To DataGridView1.Rows.Count - 2

            Dim indpayee2 As String = DataGridView1.Rows(i).Cells(1).Value.ToString
            Dim indaccounts2 As String = DataGridView1.Rows(i).Cells(2).Value.ToString
            Dim indcategory2 As String = DataGridView1.Rows(i).Cells(3).Value.ToString
            Dim indamount2 As Double = Convert.ToDouble(DataGridView1.Rows(i).Cells(4).Value.ToString)
            Dim indcredit2 As Double = Convert.ToDouble(DataGridView1.Rows(i).Cells(5).Value.ToString)
            Dim inddate2 As Date = Convert.ToDateTime(DataGridView1.Rows(i).Cells(6).Value.ToString)
            ' Single quotes in the text values are doubled. The numbers and the date are joined
            ' into the SQL as text in the current culture's format.
            Dim sql1 As String = "Insert into temptr12(payee,accounts,category,amount,credit1,date1,fitid) values('" & indpayee2.Replace("'", "''") & "','" & indaccounts2.Replace("'", "''") & "','" & indcategory2.Replace("'", "''") & "','" & indamount2 & "','" & indcredit2 & "','" & inddate2 & "','" & fitid1 & "')"
            db1.insertdata1(sql1)
            fitid1 += 1
        Next
        ' Staged rows are removed once they have been copied, and then the rules pass runs over
        ' temptr12.
        db1.insertdata1("Delete from temptr1")
        Dim ir1 As importrules1 = New importrules1
        ir1.updateall()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text.Length = 0 Then
            MsgBox("Please select vendor.", MsgBoxStyle.Information, "Information")
            Exit Sub

        End If
        Try
            Dim db1 As database1 = New database1
            ' Adds the typed name to tempvendor1 and refills that table so the name can be picked
            ' from the list. Errors are ignored.
            db1.insertdata1("Insert into tempvendor1(vendor1) values('" + TextBox1.Text.Replace("'", "''") + "')")
            Me.Tempvendor1TableAdapter.Fill(Me.DataSet1.tempvendor1)
            MsgBox("Vendor has been added.Please select from the list.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub loadvendors1()

        Using conn As New SqlCeConnection()
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()

            Dim cmd As New SqlCeCommand
            cmd.Connection = conn
            ' The table is cleared before the payees are copied, so it is rebuilt from scratch
            ' each time. DISTINCT keeps one row per payee.
            cmd.CommandText = "Delete from tempvendor1"
            cmd.ExecuteNonQuery()


            cmd.CommandText = "Select distinct payee from tr1"

            ' The inserts go through a second connection, conn1, while the reader on conn is still
            ' open.
            Dim conn1 As SqlCeConnection = New SqlCeConnection()
            conn1.ConnectionString = My.Settings.Test11ConnectionString
            conn1.Open()


            Dim cmd1 As SqlCeCommand = New SqlCeCommand()
            cmd1.Connection = conn1

            Dim reader1 As SqlCeDataReader = cmd.ExecuteReader()
            While (reader1.Read())
                ' Uses a parameter, so payee text needs no quote escaping here, unlike the other
                ' inserts.
                cmd1.CommandText = "Insert into tempvendor1(vendor1) values(@vendor1)"
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@vendor1", reader1.GetString(0))
                cmd1.ExecuteNonQuery()

            End While
            reader1.Close()
            conn.Close()
            conn1.Close()

        End Using

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Pressing Enter (character 13) does the same thing as Button2.
        If e.KeyChar = ChrW(13) Then
            If TextBox1.Text.Length = 0 Then
                MsgBox("Please select vendor.", MsgBoxStyle.Information, "Information")
                Exit Sub
            End If
            Try
                Dim db1 As database1 = New database1
                db1.insertdata1("Insert into tempvendor1(vendor1) values('" + TextBox1.Text.Replace("'", "''") + "')")
                Me.Tempvendor1TableAdapter.Fill(Me.DataSet1.tempvendor1)
                MsgBox("Vendor has been added.Please select from the list.", MsgBoxStyle.Information, "Information")
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim is1 As intall1 = New intall1
        ' A result of 0 stops here. Otherwise automatic1 is closed and shown again as a child of
        ' MDIParent1.
        If is1.getsupportedaccounts() = 0 Then
            MsgBox("Your accounts are not supported for autoimport. Please download the available updates or contact support@finance-support.example.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            automatic1.Close()

        Catch ex As Exception

        End Try
        Try

            automatic1.MdiParent = MDIParent1
            automatic1.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Refers to the default instance of the importall1 form, not the importall1 method in
            ' this class. The form is closed and reopened under MDIParent1.
            My.Forms.importall1.Close()
        Catch ex As Exception

        End Try
        My.Forms.importall1.MdiParent = MDIParent1
        My.Forms.importall1.Show()

    End Sub
End Class
