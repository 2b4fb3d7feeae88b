Imports System.Data.SqlServerCe
''' <summary>
''' Stock present values over the working database (Test11). deletecol1 deletes one securities1 row
''' (shares1's Delete button). loadtbl1 rebuilds sec1 with one row per stock still held (no sale
''' date): its quantity and its present value, the latest price in stockdata1 whose code or name is
''' the stock's Security. saveprices1 stores the prices of the Bhavcopy import, the manual import and
''' pv1 there.
''' </summary>
Public Class spv1

    Public Sub deletecol1(ByVal id As Integer)
        Using con1 As SqlCeConnection = open1()
            run1(con1, "Delete from securities1 where id=@p0", id)
        End Using
    End Sub

    Public Sub loadtbl1()
        ' A blank sale date is NULL, or '' while sharesclass1.checkshares1 has set it for the profile save.
        Dim t1 As DataTable = gettable1("Select sec1, sum(qty) from securities1 where saledate1 is null or saledate1='' group by sec1")
        Using con1 As SqlCeConnection = open1()
            run1(con1, "Delete from sec1")
            For Each r1 As DataRow In t1.Rows
                run1(con1, "Insert into sec1(sec1,qty,pv1) values(@p0,@p1,@p2)", r1(0), r1(1), getpv1(con1, r1(0).ToString().Trim()))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Stores prices (each row: code, name, price) for exchange1, dated now, and refreshes sec1.
    ''' With all1 the exchange's earlier list is replaced (a Bhavcopy holds the whole day's list);
    ''' otherwise only the earlier prices of the same codes.
    ''' </summary>
    Public Sub saveprices1(ByVal exchange1 As String, ByVal rows1 As List(Of Object()), ByVal all1 As Boolean)
        Dim now1 As DateTime = Now
        Using con1 As SqlCeConnection = open1()
            If all1 Then run1(con1, "Delete from stockdata1 where exchange1=@p0", exchange1)
            For Each r1 As Object() In rows1
                If Not all1 Then run1(con1, "Delete from stockdata1 where code1=@p0 and exchange1=@p1", r1(0), exchange1)
                run1(con1, "Insert into stockdata1(code1,name1,exchange1,close1,date1) values(@p0,@p1,@p2,@p3,@p4)", r1(0), r1(1), exchange1, r1(2), now1)
            Next
        End Using
        loadtbl1()
    End Sub

    ''' <summary>The rows of a query on Test11 (values as @p0, @p1, ...).</summary>
    Public Function gettable1(ByVal sql1 As String, ByVal ParamArray values() As Object) As DataTable
        Using con1 As SqlCeConnection = open1()
            Return database1.readtable1(command1(con1, sql1, values))
        End Using
    End Function

    ''' <summary>A price or quantity as a number; a blank (NULL) one counts as 0.</summary>
    Public Shared Function num1(ByVal v As Object) As Double
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return Convert.ToDouble(v)
    End Function

    Private Function getpv1(ByVal con1 As SqlCeConnection, ByVal stock1 As String) As Object
        Dim dr1 As SqlCeDataReader = command1(con1, "Select close1 from stockdata1 where code1=@p0 or name1=@p1 order by date1 desc, id desc", New Object() {stock1, stock1}).ExecuteReader()
        Dim pv As Object = DBNull.Value
        If dr1.Read() Then pv = dr1.GetValue(0)
        dr1.Close()
        Return pv
    End Function

    Private Function open1() As SqlCeConnection
        Dim con1 As New SqlCeConnection()
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Return con1
    End Function

    Private Function command1(ByVal con1 As SqlCeConnection, ByVal sql1 As String, ByVal values() As Object) As SqlCeCommand
        Dim cmd1 As New SqlCeCommand()
        cmd1.Connection = con1
        cmd1.CommandText = sql1
        For n As Integer = 0 To values.Length - 1
            cmd1.Parameters.AddWithValue("@p" & n, values(n))
        Next
        Return cmd1
    End Function

    Private Sub run1(ByVal con1 As SqlCeConnection, ByVal sql1 As String, ByVal ParamArray values() As Object)
        command1(con1, sql1, values).ExecuteNonQuery()
    End Sub
End Class
