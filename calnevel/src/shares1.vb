' Maintains a grid of security holdings bound to the securities1 table and keeps two total columns
' in it computed from price, commission and quantity. Button1 validates every row, pushes grid
' changes through the table adapter and refills. Delete and split write straight to the database
' and then refill, so they run only while updated1 is True. Load and a successful save set that
' flag, and cell edits or dialog-driven changes clear it. The two insertdata overloads each open
' their own SQL Server Compact connection for one statement, one running fixed text and the other
' binding numbered @p parameters.
Imports System.Data.SqlServerCe
Public Class shares1
    ''' <summary>
    ''' True while the grid holds no edits since the last load or save. Delete and split check it
    ''' before they touch the database.
    ''' </summary>
    Public updated1 As Boolean
 
    Private Sub shares1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' For each row, column 11 becomes (buy price col 2 + buy commission col 3) × quantity col 8,
    ''' and column 12 becomes (col 4 + col 5) × col 8. For example, price 10, commission 0.5 and
    ''' quantity 100 give 1050.
    ''' </summary>
    Sub calcallt1()

        Dim i As Integer
        For i = 0 To DataGridView1.RowCount - 1
            ' A blank or non-numeric cell throws and the row is skipped silently. If column 11 was
            ' already written before column 12 fails, it keeps its new value.
            Try
                DataGridView1.Rows(i).Cells(11).Value = (Convert.ToDouble(DataGridView1.Rows(i).Cells(2).Value.ToString()) + Convert.ToDouble(DataGridView1.Rows(i).Cells(3).Value.ToString())) * Convert.ToDouble(DataGridView1.Rows(i).Cells(8).Value.ToString())
                DataGridView1.Rows(i).Cells(12).Value = (Convert.ToDouble(DataGridView1.Rows(i).Cells(4).Value.ToString()) + Convert.ToDouble(DataGridView1.Rows(i).Cells(5).Value.ToString())) * Convert.ToDouble(DataGridView1.Rows(i).Cells(8).Value.ToString())
            Catch ex As Exception

            End Try
        Next i
    End Sub
    ''' <summary>
    ''' The exchange table is filled first and loadsec1 runs before the securities fill. Totals come
    ''' last because calcallt1 reads the filled grid cells.
    ''' </summary>
    Private Sub shares1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Exchange1TableAdapter.Fill(Me.DataSet1.exchange1)
        Dim sc1 As New sharesclass1
        sc1.loadsec1()
        Me.Securities1TableAdapter.Fill(Me.DataSet1.securities1)
        calcallt1()
        updated1 = True

    End Sub
 
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '*** first check everything
        Dim i As Integer
        ' First pass: an empty security is set to "Other" before it is tested, so only a cell that
        ' still reads empty stops the save.
        For i = 0 To DataGridView1.RowCount - 1
            Dim security1 As String
            Try
                security1 = DataGridView1.Rows(i).Cells(1).Value.ToString()
                If security1 = "" Then
                    DataGridView1.Rows(i).Cells(1).Value = "Other"
                End If
            Catch ex As Exception

            End Try
            Try
                If DataGridView1.Rows(i).Cells(1).Value.ToString() = "" Then
                    MsgBox("Please select Security.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
            Catch ex As Exception

            End Try

        Next i
        '***checking date and quantities
        Try
            Dim k As Integer
            ' Second pass stops at the first bad row with a message. A sale date (col 7) is
            ' optional, but when present it needs a buy date (col 6) that is not later. Exchange
            ' (col 9), security, numeric quantity, price and commission, and a buy date are
            ' required.
            For k = 0 To DataGridView1.RowCount - 1
                If IsDate(DataGridView1.Rows(k).Cells(7).Value.ToString()) = True Then
                    If IsDate(DataGridView1.Rows(k).Cells(6).Value.ToString()) = False Then
                        MsgBox("Please enter buy date.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                    If Convert.ToDateTime(DataGridView1.Rows(k).Cells(7).Value.ToString()) < Convert.ToDateTime(DataGridView1.Rows(k).Cells(6).Value.ToString()) Then
                        MsgBox("Sale date must be later than buy date.", MsgBoxStyle.Information, "Information")
                        Exit Sub
                    End If
                End If

                If DataGridView1.Rows(k).Cells(9).Value.ToString() = "" Then
                    MsgBox("Please select exchange.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If

                '** check that every record has script
                If DataGridView1.Rows(k).Cells(1).Value.ToString() = "" Then
                    MsgBox("Please select Security.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If

                '** check that prices and quantitites are valid numbers
                If Not IsNumeric(DataGridView1.Rows(k).Cells(8).Value.ToString()) Then
                    MsgBox("Quantity must be numeric.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                If Not IsNumeric(DataGridView1.Rows(k).Cells(2).Value.ToString()) Then
                    MsgBox("Buy Price must be numeric.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                If Not IsNumeric(DataGridView1.Rows(k).Cells(3).Value.ToString()) Then
                    MsgBox("Buy Commission must be numeric.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If
                If Not IsDate(DataGridView1.Rows(k).Cells(6).Value.ToString()) Then
                    MsgBox("Please enter buy date.", MsgBoxStyle.Information, "Information")
                    Exit Sub
                End If

            Next
        Catch ex As Exception

        End Try
        Try
            ' Update sends the DataTable's added, changed and deleted rows through the adapter.
            ' The refill then brings back stored ids and rows written by split. updated1 is set
            ' only when both succeed.
            Me.Securities1TableAdapter.Update(Me.DataSet1.securities1)
            Me.Securities1TableAdapter.Fill(Me.DataSet1.securities1)
            updated1 = True
        Catch ex As Exception
            MsgBox("error updating table. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try

        ' Totals are recomputed whether or not the save succeeded.
        calcallt1()
    End Sub
    'The core function to add a row after new split by inserting a row in datagrid
    '** it directly adds a row commiting it so the real table id added. not using datagrid
    Public Sub splitrowall1(ByVal rid As Integer)
        Dim sid As Integer
        Dim buy11, bcom11 As Double
        Dim buydate11 As DateTime

        Dim sec11, comments11 As String

        ' Column 0 holds the database id. An id of -1 ends the split with nothing written.
        sid = Convert.ToInt32(DataGridView1.Rows(rid).Cells(0).Value.ToString())
        If (sid = -1) Then
            Exit Sub
        End If
        sec11 = DataGridView1.Rows(rid).Cells(1).Value.ToString()
        buy11 = Convert.ToDouble(DataGridView1.Rows(rid).Cells(2).Value.ToString())
        bcom11 = Convert.ToDouble(DataGridView1.Rows(rid).Cells(3).Value.ToString())
        Dim qty11 As Integer
        Dim qty12 As Integer
        qty11 = Convert.ToInt32(DataGridView1.Rows(rid).Cells(8).Value.ToString())
        buydate11 = Convert.ToDateTime(DataGridView1.Rows(rid).Cells(6).Value.ToString())
        comments11 = DataGridView1.Rows(rid).Cells(9).Value.ToString()
        ' Text that is not a whole number makes Convert.ToInt32 throw. The CellClick handler that
        ' calls this sub shows that error.
        qty12 = Convert.ToInt32(InputBox("Please enter new split quantity", "Split", "1"))
        ' Equal quantities pass and leave the original row at zero. For example, 100 split by 30
        ' updates the original to 70 and inserts a row of 30.
        If qty12 > qty11 Then
            MsgBox("Split quantity should be less than original quantity.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim qty13 As Integer
        qty13 = qty11 - qty12
        ' Only integers are joined into this statement, the new quantity and the row id.
        insertdata("Update securities1 set qty=" & qty13 & " where id=" & sid)


        '** insert the new row with new split quantity.
        insertdata("Insert into securities1(sec1,buy1,bcom1,buydate1,qty,comments) values(@p0,@p1,@p2,@p3,@p4,@p5)", sec11, CStr(buy11), CStr(bcom11), CStr(buydate11), CStr(qty12), comments11)

    End Sub
    ''' <summary>
    ''' Runs one statement with no parameters on a new connection, which the Using block disposes.
    ''' </summary>
    Sub insertdata(ByVal str1 As String)
        Using conn As New SqlCeConnection
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()
            Dim cmd As New SqlCeCommand()
            cmd.Connection = conn
            cmd.CommandText = str1
            cmd.ExecuteNonQuery()
            conn.Close()

        End Using

    End Sub
    Private Sub insertdata(ByVal str1 As String, ByVal ParamArray values() As Object)
        Using conn As New SqlCeConnection
            conn.ConnectionString = My.Settings.Test11ConnectionString
            conn.Open()
            Dim cmd As New SqlCeCommand()
            cmd.Connection = conn
            cmd.CommandText = str1
            For n As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, values(n))
            Next
            cmd.ExecuteNonQuery()
            conn.Close()

        End Using

    End Sub
 

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        ' Any edit marks the grid unsaved. Split and delete write straight to the database and then
        ' refill, which would drop edits not yet saved.
        updated1 = False
    End Sub

    ''' <summary>
    ''' Row index -1 is the header and is ignored. Column 10 deletes and column 13 splits, and each
    ''' then refills and recomputes because it changed the database outside the DataTable.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ''deletes securities
        Try
            If e.ColumnIndex = 10 AndAlso e.RowIndex >= 0 Then
                If updated1 Then
                    Dim sp1 As New spv1
                    ' The id in column 0 of the clicked row is passed to deletecol1.
                    sp1.deletecol1(CInt(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString()))
                    Me.Securities1TableAdapter.Fill(Me.DataSet1.securities1)
                    calcallt1()
                Else
                    MsgBox("Please click update to update your stocks before you delete.", MsgBoxStyle.Information, "Information")
                End If

            ElseIf e.ColumnIndex = 13 AndAlso e.RowIndex >= 0 Then
                'add a row in securities1 table
                If updated1 Then
                    splitrowall1(e.RowIndex)
                    Me.Securities1TableAdapter.Fill(Me.DataSet1.securities1)
                    calcallt1()

                Else
                    MsgBox("Please click update to update your stocks before you split.", MsgBoxStyle.Information, "Information")
                End If
            End If
        Catch ex As Exception
            ' Any failure in delete or split lands here, including an invalid split quantity.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick


    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Date columns 6 and 7 open the datetime1 dialog. On OK only the date part of the picker,
        ' time stripped, is written to the cell.
        If e.ColumnIndex = 6 AndAlso e.RowIndex >= 0 Then
            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
            updated1 = False
        ElseIf e.ColumnIndex = 7 AndAlso e.RowIndex >= 0 Then
            If datetime1.ShowDialog() <> DialogResult.OK Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = datetime1.DateTimePicker1.Value.Date
            updated1 = False
        ElseIf e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then

            Try
                ' A close1 value of 0 after the dialog leaves the row untouched.
                sharesbuy1.ShowDialog()
                If sharesbuy1.close1 = 0 Then
                    Exit Sub
                End If
                ' The flag is cleared before the cells are written, so it stays False even if the
                ' conversion below throws.
                updated1 = False

                DataGridView1.Rows(e.RowIndex).Cells(2).Value = sharesbuy1.TextBox1.Text
                ' Column 3 stores TextBox2 divided by TextBox3, rounded to 2 places, matching
                ' calcallt1, which adds it to the price before multiplying by quantity. For
                ' example, 9.99 / 100 = 0.0999, which rounds to 0.1.
                DataGridView1.Rows(e.RowIndex).Cells(3).Value = (Math.Round((Convert.ToDouble(sharesbuy1.TextBox2.Text) / Convert.ToDouble(sharesbuy1.TextBox3.Text)), 2)).ToString
                DataGridView1.Rows(e.RowIndex).Cells(8).Value = sharesbuy1.TextBox3.Text


            Catch ex As Exception
            End Try
        ElseIf (e.ColumnIndex = 3 AndAlso e.RowIndex >= 0) OrElse (e.ColumnIndex = 8 AndAlso e.RowIndex >= 0) Then

            ' Clicking commission or quantity opens the same dialog and fills the same three cells
            ' as clicking the price.
            Try
                sharesbuy1.ShowDialog()
                If sharesbuy1.close1 = 0 Then
                    Exit Sub
                End If
                updated1 = False

                DataGridView1.Rows(e.RowIndex).Cells(2).Value = sharesbuy1.TextBox1.Text
                DataGridView1.Rows(e.RowIndex).Cells(3).Value = (Math.Round((Convert.ToDouble(sharesbuy1.TextBox2.Text) / Convert.ToDouble(sharesbuy1.TextBox3.Text)), 2)).ToString
                DataGridView1.Rows(e.RowIndex).Cells(8).Value = sharesbuy1.TextBox3.Text


            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Replaces the grid's default error dialog with a fixed message and clears the cell's error
    ''' text.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox("Securities and quantity cannot be blank. Date must be in mm/dd/yyyy format.", MsgBoxStyle.Information, "Information")
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
        e.Cancel = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Close is wrapped so an error from it is ignored. Touching the default instance after
            ' it is closed gives a fresh form, which then opens as an MDI child of MDIParent1.
            bsenseimport1.Close()
        Catch ex As Exception

        End Try
        bsenseimport1.MdiParent = MDIParent1
        bsenseimport1.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Same close-then-show pattern as above, for pv12.
            pv12.Close()
        Catch ex As Exception

        End Try
        pv12.MdiParent = MDIParent1
        pv12.Show()

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Same close-then-show pattern, for sharesall1.
            sharesall1.Close()
        Catch ex As Exception

        End Try
        sharesall1.MdiParent = MDIParent1
        sharesall1.Show()

    End Sub
End Class
