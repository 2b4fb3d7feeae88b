' Keeps a keyword search table and ranks its entries against a typed query. search1 reloads
' searchall1 from a CSV file next to the executable and then deletes the file. search12 reads
' searchall1 into three parallel ListBoxes when it is constructed. loaddgview1 scores each entry
' against the words of the query and binds the ranked result to a grid.
Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions


Public Class search1
    Public Sub getform1(ByVal title1 As String)

    End Sub
    ''' <summary>
    ''' Nothing happens unless ccs51.csv exists. A line with fewer than three comma fields throws
    ''' out of the method after searchall1 was emptied, leaving the table partly filled and the file
    ''' in place.
    ''' </summary>
    Public Sub loadkeywordsall1()
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\ccs51.csv") Then
            Dim fields1() As String
            Dim cmdtxt1 As String
            cmdtxt1 = "Delete from searchall1"
            insertdata1(cmdtxt1)
            Dim lines1() As String = System.IO.File.ReadAllLines(Application.StartupPath & "\ccs51.csv")
            For i As Integer = 0 To lines1.Length - 1 Step 1
                fields1 = lines1(i).Split(Chr(44))
                cmdtxt1 = "Insert into searchall1(keyword1,title1,form1) values('" & Replace(fields1(0), "'", "''") & "','" & Replace(fields1(1), "'", "''") & "','" & Replace(fields1(2), "'", "''") & "')"
                insertdata1(cmdtxt1)
            Next i
            ' The file is deleted only after every line was loaded. If the delete fails the error
            ' is ignored, and the file is loaded again on the next call.
            Try
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\ccs51.csv")
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs one statement on its own connection and discards any error it raises.
    ''' </summary>
    Public Sub insertdata1(ByVal cmdtxt1 As String)
        Using con1 As New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = cmdtxt1
            Try
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            con1.Close()
        End Using
    End Sub
End Class

Public Class search12
    ''' <summary>
    ''' ls1, ls2 and ls3 hold keyword1, title1 and form1. Items with the same index come from the
    ''' same searchall1 row.
    ''' </summary>
    Public ls1 As New ListBox
    Public ls2 As New ListBox
    Public ls3 As New ListBox

    Public Sub New()
        loadarrays1()
    End Sub
    ''' <summary>
    ''' Clearing first lets the lists be reloaded without keeping old entries.
    ''' </summary>
    Public Sub loadarrays1()
        ls1.Items.Clear()
        ls2.Items.Clear()
        ls3.Items.Clear()
        Using con1 As New SqlCeConnection()
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select keyword1, title1,form1 from searchall1"
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader()
            While dr1.Read()
                ls1.Items.Add(dr1.GetString(0))
                ls2.Items.Add(dr1.GetString(1))
                ls3.Items.Add(dr1.GetString(2))
            End While
            dr1.Close()
            con1.Close()
        End Using
    End Sub

    Public Sub loaddgview1(ByVal DataGridView1 As DataGridView, ByVal searchstr1 As String)
        Try
            Dim words1() As String
            Dim tbl As New DataTable
            Dim colname1 As New DataColumn("Name", GetType(String))
            Dim colmatch1 As New DataColumn("Matches", GetType(Integer))
            Dim colmul1 As New DataColumn("Occurences", GetType(Integer))
            Dim colform1 As New DataColumn("Form", GetType(String))
            Dim wordsfound1, matchcount1, matches1 As Integer
            tbl.Columns.Add(colname1) : tbl.Columns.Add(colmatch1) : tbl.Columns.Add(colmul1) : tbl.Columns.Add(colform1)
            wordsfound1 = 0
            matchcount1 = 0 'cnt occurences for pattern
            ' Each word is used as a regular expression, so characters such as '.' or '*' keep
            ' their regex meaning. An invalid pattern throws to the outer Catch and leaves the
            ' grid unchanged.
            words1 = searchstr1.Split(Chr(32))
            For i As Integer = 0 To ls1.Items.Count - 1 Step 1
                For j As Integer = 0 To words1.Length - 1 Step 1
                    Dim rg1 As New Regex(words1(j), RegexOptions.IgnoreCase)
                    matches1 = rg1.Matches(ls1.Items(i).ToString).Count
                    ' wordsfound1 counts search words that matched at least once, and matchcount1
                    ' counts all matches. For "tax pay" against "tax tax payment", Matches is 2 and
                    ' Occurences is 3.
                    If matches1 > 0 Then wordsfound1 += 1
                    matchcount1 += matches1
                Next j
                If wordsfound1 > 0 And matchcount1 > 0 Then 'atleast one keyword match
                    Dim rownew1 As DataRow = tbl.NewRow
                    rownew1(0) = ls2.Items(i).ToString
                    rownew1(1) = wordsfound1
                    rownew1(2) = matchcount1
                    rownew1(3) = ls3.Items(i).ToString
                    tbl.Rows.Add(rownew1)
                End If
                wordsfound1 = 0
                matchcount1 = 0
            Next i

            Dim view1 As New DataView(tbl)
            ' Entries that match more distinct words come first; ties are ordered by total
            ' matches.
            view1.Sort = "Matches DESC,Occurences DESC"
            DataGridView1.DataSource = view1
            Try
                ' Only the Name column stays visible. If the grid has fewer columns, the error is
                ' ignored.
                For k As Integer = 1 To 3 Step 1
                    DataGridView1.Columns(k).Visible = False
                Next k
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

    End Sub
End Class
