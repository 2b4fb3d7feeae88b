' Unzips the entry written by backupsync1.export1 and rebuilds the DataSet with its schema. Then,
' for each name in backupsync1.tables1 that the file holds, it deletes every row of that table and
' inserts the file's rows through one reused parameterised command. The zip and entry are checked
' before the database is opened, so a file without the entry leaves the data as it was, while an
' unreadable zip throws and Button2 shows it as an import error. Button2 asks for confirmation
' before calling import1.
Imports System.Data.SqlServerCe
Imports System.IO
Imports Ionic.Zip
''' <summary>
''' Synchronize > Import for Mobile Edition: reads a file written by backupsync1 (or the Mobile
''' Edition) and replaces the profile's working tables with the rows it holds.
''' </summary>
Public Class backupsync2
    ''' <summary>
    ''' Returns "" when done, otherwise the message to show; a file that is not such an export
    ''' changes nothing.
    ''' </summary>
    Public Function import1(ByVal file1 As String) As String
        Dim ds1 As New DataSet
        Using zip1 As ZipFile = ZipFile.Read(file1)
            If Not zip1.ContainsEntry(backupsync1.entry1) Then
                Return "The selected file is not an export for the Mobile Edition."
            End If
            Dim ms1 As New MemoryStream
            zip1(backupsync1.entry1).Extract(ms1)
            ' Extract leaves the stream at its end; rewinding lets ReadXml read the entry from the
            ' start.
            ms1.Position = 0
            ds1.ReadXml(ms1, XmlReadMode.ReadSchema)
        End Using
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            For Each t As String In backupsync1.tables1
                If Not ds1.Tables.Contains(t) Then Continue For
                Dim table1 As DataTable = ds1.Tables(t)
                ' The command still carries the previous table's insert parameters, which must be
                ' cleared before the plain delete.
                cmd1.Parameters.Clear()
                cmd1.CommandText = "delete from " & t
                ' Tables are replaced one at a time as the loop goes, so an exception stops it
                ' with the earlier tables already replaced.
                cmd1.ExecuteNonQuery()
                Dim cols1 As String = ""
                Dim values1 As String = ""
                For i As Integer = 0 To table1.Columns.Count - 1
                    cols1 = cols1 & "[" & table1.Columns(i).ColumnName & "],"
                    values1 = values1 & "@p" & i.ToString & ","
                Next
                ' Columns come from the file, not the database: a file table t with columns a and
                ' b gives insert into t ([a],[b]) values(@p0,@p1), so every file column must exist
                ' in the target table.
                cmd1.CommandText = "insert into " & t & " (" & cols1.TrimEnd(","c) & ") values(" & values1.TrimEnd(","c) & ")"
                For Each r As DataRow In table1.Rows
                    cmd1.Parameters.Clear()
                    For i As Integer = 0 To table1.Columns.Count - 1
                        ' Parameter i takes column i of the row, matching the order used to build
                        ' the column list.
                        cmd1.Parameters.AddWithValue("@p" & i.ToString, r(i))
                    Next
                    cmd1.ExecuteNonQuery()
                Next
            Next
            con.Close()
        End Using
        Return ""
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ofd1 As New OpenFileDialog
        ofd1.Filter = "Mobile Edition files (*.zip)|*.zip"
        If ofd1.ShowDialog(Me) = DialogResult.OK Then
            TextBox1.Text = ofd1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Then
            MsgBox("Please click browse and select the file to import.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        If MsgBox("Your accounts, transactions and the rest of the profile's data will be replaced by the file's. Continue?", MsgBoxStyle.YesNo, "Information") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim mess1 As String
        Try
            mess1 = import1(TextBox1.Text)
            If mess1 = "" Then
                mess1 = "Import completed."
            End If
        Catch ex As Exception
            mess1 = "Import error. " & ex.Message
        End Try
        MsgBox(mess1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
