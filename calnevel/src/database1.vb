Imports System.Data.SqlServerCe

''' <summary>
''' Data helper over the working database (Test11): counts accounts, runs a statement, binds a
''' query to a grid and deletes single rows for the screens that list them.
''' </summary>
Public Class database1

    ''' <summary>
    ''' Returns the number of rows in tbalances1, or 0 if the reader gives back no row;
    ''' Convert.ToInt32 takes whatever numeric type the count comes back as.
    ''' </summary>
    Public Function checkaccounts() As Integer
        Using con As New SqlCeConnection()
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim com As New SqlCeCommand()
            com.Connection = con
            com.CommandText = "select count(*) from tbalances1"
            Dim dr1 As SqlCeDataReader = com.ExecuteReader()
            Dim count1 As Integer = 0
            If dr1.Read() Then count1 = Convert.ToInt32(dr1.GetValue(0))
            dr1.Close()
            con.Close()
            Return count1
        End Using
    End Function

    ''' <summary>
    ''' Passes the statement to run1 with no values, so no parameters are added and the SQL runs
    ''' exactly as given.
    ''' </summary>
    Public Sub insertdata1(ByVal sql As String)
        run1(sql)
    End Sub

    ''' <summary>
    ''' The query fills a new DataTable that stays bound to the grid after the connection closes, so
    ''' the grid can show rows no matter where the connection stands; each call replaces the grid's
    ''' source with a fresh table.
    ''' </summary>
    Public Sub loaddgview1(ByVal grid As DataGridView, ByVal sql As String)
        Using con As New SqlCeConnection()
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim tbl1 As New DataTable()
            Dim da1 As New SqlCeDataAdapter(sql, con)
            da1.Fill(tbl1)
            grid.DataSource = tbl1
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the command's rows into a table (columns named as the select names them).
    ''' </summary>
    Public Shared Function readtable1(ByVal cmd1 As SqlCeCommand) As DataTable
        ' The caller must open cmd1's connection first; every column is typed Object, so DBNull
        ' and values of any type fit without conversion.
        Dim tbl1 As New DataTable
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
        For i As Integer = 0 To dr1.FieldCount - 1
            tbl1.Columns.Add(dr1.GetName(i), GetType(Object))
        Next
        While dr1.Read
            ' FieldCount - 1 is the upper bound, so the array holds exactly one slot per column.
            Dim row1(dr1.FieldCount - 1) As Object
            For i As Integer = 0 To dr1.FieldCount - 1
                row1(i) = dr1.GetValue(i)
            Next
            tbl1.Rows.Add(row1)
        End While
        dr1.Close()
        Return tbl1
    End Function

    Public Sub deletecategory1(ByVal category As String)
        run1("delete from category1 where category=@p0", category)
    End Sub

    Public Sub deletecol(ByVal id As Integer)
        run1("delete from tr1 where id=@p0", id)
    End Sub

    ''' <summary>
    ''' A row is removed only when all three values match, so the caller must pass the same name,
    ''' relationship and birth date the row was saved with.
    ''' </summary>
    Public Sub deletefam1(ByVal name As String, ByVal relationship As String, ByVal bdate1 As Date)
        run1("delete from tblfam1 where name=@p0 and relationship=@p1 and bdate1=@p2", name, relationship, bdate1)
    End Sub

    Public Sub deletetax1(ByVal taxp1 As String)
        run1("delete from tax where taxp1=@p0", taxp1)
    End Sub

    Private Sub run1(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As New SqlCeConnection()
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim com As New SqlCeCommand()
            com.Connection = con
            com.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                com.Parameters.AddWithValue("@p" & i, values(i))
            Next
            com.ExecuteNonQuery()
            con.Close()
        End Using
    End Sub
End Class
