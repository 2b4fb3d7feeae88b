' Copies every table in tables1 from the profile database into a DataSet, one DataTable per table
' under its own name. It serialises that DataSet with its schema and stores the XML as the single
' zip entry entry1 at the chosen path. Button1 only picks the path into TextBox1, and Button2 runs
' export1 on it, so export1 can also be called without the form.
Imports System.Data.SqlServerCe
Imports System.IO
Imports Ionic.Zip
''' <summary>
''' Synchronize > Export for Mobile Edition: writes the profile's data (the working tables that
''' savep1 saves for a profile) into one file, a zip holding the tables as DataSet XML.
''' backupsync2 reads it back.
''' </summary>
Public Class backupsync1
    ''' <summary>
    ''' The tables exported, and the order in which backupsync2 replaces them; a table named here
    ''' but missing from a file is left untouched on import.
    ''' </summary>
    Public Shared tables1() As String = {"tbalances1", "tr1", "tr11", "category1", "rules1", "essentials1", "tblprules1", "billesotf1", "billsr1", "tax", "tax1", "tblfam1", "securities1", "friendsall1", "friendstr1", "tblassets1", "tblassetstr1", "tbletr1", "tblexrep1"}
    ''' <summary>
    ''' Entry name inside the zip; backupsync2 treats a zip without this entry as not an export and
    ''' changes nothing.
    ''' </summary>
    Public Const entry1 As String = "mobile1.xml"

    Public Sub export1(ByVal file1 As String)
        Dim ds1 As New DataSet("mobile1")
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            For Each t As String In tables1
                Dim da1 As New SqlCeDataAdapter("select * from " & t, con)
                da1.Fill(ds1.Tables.Add(t))
            Next
            con.Close()
        End Using
        Dim xml1 As New MemoryStream
        ' Writing the schema lets the reader restore table names and column types instead of
        ' reading every value back as text.
        ds1.WriteXml(xml1, XmlWriteMode.WriteSchema)
        Using zip1 As New ZipFile
            zip1.AddEntry(entry1, xml1.ToArray())
            zip1.Save(file1)
        End Using
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sfd1 As New SaveFileDialog
        sfd1.Filter = "Mobile Edition files (*.zip)|*.zip"
        sfd1.FileName = "mobile" & Format(Now, "yyyyMMdd") & ".zip"
        If sfd1.ShowDialog(Me) = DialogResult.OK Then
            TextBox1.Text = sfd1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Then
            MsgBox("Please click browse and select where to save the file.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Try
            export1(TextBox1.Text)
            MsgBox("Export completed. Copy the file to your Mobile Edition.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Export error. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
