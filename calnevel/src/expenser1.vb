' Feeds a report combo box and builds the temptblerep1 table from tblexrep1 joined to tr1.
' loadreports empties the temp table, reads the transactions for one report name and copies each
' row through insertrow1. Every method opens its own connection from the Test11 setting, so
' insertrow1 writes on a second connection while the reader is still open.
Imports System.Data.SqlServerCe
Public Class expenser1
    ''' <summary>
    ''' Adds every distinct name1 without clearing the list first, so calling it twice on the same
    ''' box doubles the entries.
    ''' </summary>
    Sub loadcombo1(ByVal combobox1 As ComboBox)
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = "Select distinct name1 from tbletr1"
            Dim dr As SqlCeDataReader
            dr = cmd1.ExecuteReader
            While dr.Read
                combobox1.Items.Add(dr.GetValue(0).ToString)
            End While
            dr.Close()
            cn.Close()
        End Using
    End Sub
    Sub loadreports(ByVal report1 As String)
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim sql1 As String
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            ' Clearing first leaves the temp table holding only the chosen report's rows.
            cmd1.CommandText = "Delete from temptblerep1"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "Select tblexrep1.etr1 as Report,tr1.payee as Vendor,tr1.category as Category,tr1.date as Date,tr1.amount as Expense,tr1.credit1 as Credit from tblexrep1 INNER JOIN tr1 on tblexrep1.trid1=tr1.id where tblexrep1.etr1=@report1"
            cmd1.Parameters.AddWithValue("@report1", report1)
            Dim dr As SqlCeDataReader
            dr = cmd1.ExecuteReader
            While dr.Read
                sql1 = "Insert into temptblerep1(name1,payee,category,date,amount,credit1) values(@p0,@p1,@p2,@p3,@p4,@p5)"
                ' The column order here must match @p0 to @p5 in sql1. Date is converted to
                ' DateTime, and Expense and Credit are converted to Double.
                Call insertrow1(sql1, dr.GetString(0), dr.GetString(1), dr.GetString(2), Convert.ToDateTime(dr.GetValue(3)), Convert.ToDouble(dr.GetValue(4)), Convert.ToDouble(dr.GetValue(5)))
            End While
            dr.Close()
            cn.Close()
        End Using
    End Sub
    Sub insertdata1(ByVal str1 As String)
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            ' Runs the caller's SQL text exactly as given, with no parameters, and returns
            ' nothing.
            cmd1.CommandText = str1
            cmd1.ExecuteNonQuery()
            cn.Close()
        End Using
    End Sub
    Private Sub insertrow1(ByVal str1 As String, ByVal ParamArray values() As Object)
        Using cn As New SqlCeConnection
            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = str1
            ' Names parameters by position. Six values become @p0 to @p5, so the placeholders in
            ' str1 must use the same names and count.
            For i As Integer = 0 To values.Length - 1
                cmd1.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd1.ExecuteNonQuery()
            cn.Close()
        End Using
    End Sub
End Class
