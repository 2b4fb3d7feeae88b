' Reads a line-tagged transaction text file, in which the first character of each line names its
' field and a "^" line ends a record, and stores the records in the SQL Server Compact database
' named by the Test11 connection setting. readfile1 drives the import. It registers each category
' through checkcategory1. It turns an "Opening Balance" record into an account row through
' checkaccounts1, which falls back to updatebalance1 when its insert throws. Every other record
' replaces a matching row in tr1. Each database method opens its own connection, and addparams1
' binds values by position as @p0, @p1 and so on, so the placeholder order in every SQL string
' must match the argument order.
Imports System.Data.SqlServerCe
Public Class moneyimport1
    ''' <summary>
    ''' For each tbalances1 row of the account whose stored date is earlier than date1, adds balance
    ''' to the stored amount and moves the date forward. For example, a stored 100 plus 50 is
    ''' written back as 150. Rows dated the same day or later are left unchanged.
    ''' </summary>
    Public Sub updatebalance1(ByVal balance As Double, ByVal date1 As String, ByVal accounts1 As String)
        Using connection1 As New SqlCeConnection
            connection1.ConnectionString = My.Settings.Test11ConnectionString
            connection1.Open()
            Dim cmm1 As New SqlCeCommand
            cmm1.Connection = connection1
            cmm1.CommandText = "Select balance,date1" & " from tbalances1 where name1=@p0"
            addparams1(cmm1, accounts1)
            Dim reader1 As SqlCeDataReader
            reader1 = cmm1.ExecuteReader()
            Dim strquery1 As String
            Dim balance1 As Double
            While reader1.Read()
                If Convert.ToDateTime(reader1.GetValue(1)) < Convert.ToDateTime(date1) Then
                    balance1 = Convert.ToDouble(reader1.GetValue(0)) + balance
                    strquery1 = "Update tbalances1 set balance=@p0, date1=@p1 where name1=@p2"
                    ' The update goes through insertparams1 on a second connection, so cmm1 and
                    ' its @p0 parameter stay bound to the open reader. The date is parsed and
                    ' re-rendered with CStr, so the text follows the current culture's format.
                    insertparams1(strquery1, CStr(balance1), CStr(Convert.ToDateTime(date1)), accounts1)
                End If
            End While
            reader1.Close()
            connection1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Tries to add a new account row. Any exception from that insert is handled by passing the
    ''' same amount and date to updatebalance1, which adds to the balance already stored.
    ''' </summary>
    Public Sub checkaccounts1(ByVal accounts1 As String, ByVal balance As Double, ByVal type1 As String, ByVal date1 As String)
        Using connection1 As New SqlCeConnection
            connection1.ConnectionString = My.Settings.Test11ConnectionString
            connection1.Open()
            Dim cmm1 As New SqlCeCommand
            cmm1.Connection = connection1
            cmm1.CommandText = "Insert into tbalances1(name1,type1,balance,date1)" & " values(@p0,@p1,@p2,@p3)"
            addparams1(cmm1, accounts1, type1, CStr(balance), CStr(Convert.ToDateTime(date1)))
            Try
                cmm1.ExecuteNonQuery()
            Catch ex As Exception
                updatebalance1(balance, date1, accounts1)
            End Try
            connection1.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Inserts the category with a fixed budget text of 1200. Any failure of the insert is
    ''' swallowed, so readfile1 can call this for every category line without checking first.
    ''' </summary>
    Public Sub checkcategory1(ByVal category1 As String)
        Using connection1 As New SqlCeConnection
            connection1.ConnectionString = My.Settings.Test11ConnectionString
            connection1.Open()
            Dim cmm1 As New SqlCeCommand
            cmm1.Connection = connection1
            cmm1.CommandText = "Select max(id) from tr1"
            cmm1.CommandText = "Insert into category1(category,budget)" & " values(@p0,'1200')"
            addparams1(cmm1, category1)
            Try
                cmm1.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            connection1.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Returns the highest id in tr1, or 0 when the table is empty. In that case max(id) comes back
    ''' as DBNull, Convert.ToInt32 throws, the catch swallows it, and i1 keeps its initial 0.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim connection1 As New SqlCeConnection
        connection1.ConnectionString = My.Settings.Test11ConnectionString
        connection1.Open()
        Dim cmm1 As SqlCeCommand
        cmm1 = New SqlCeCommand
        cmm1.Connection = connection1
        Dim reader1 As SqlCeDataReader
        Dim i1 As Integer
        i1 = 0
        cmm1.CommandText = "Select max(id) from tr1"
        reader1 = cmm1.ExecuteReader()
        Do While reader1.Read()
            Try
                i1 = Convert.ToInt32(reader1.GetValue(0))
            Catch ex As Exception

            End Try
        Loop
        reader1.Close()
        connection1.Close()
        getidcnt1 = i1

    End Function
    ''' <summary>
    ''' str1 is the path of the file to read. Field values persist across records until a later line
    ''' overwrites them, and only payee11 is cleared after each record, so a record that lacks a tag
    ''' reuses the previous record's value.
    ''' </summary>
    Public Sub readfile1(ByVal str1 As String, ByVal bank1 As String, ByVal accounts1 As String)
        Dim accounts11 As String
        Dim category11 As String
        Dim reader1 As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(str1)
        Dim s As String
        Dim v_end1 As Boolean = False
        Dim type1 As String
        Dim payee1 As String
        Dim amount1 As Double
        Dim accounts1_end1 As String
        Dim payee11 As String
        Dim date11 As String
        Dim insstr1 As String
        Dim ignorestr1 As String
        Dim insparams1() As Object
        Dim ignoreparams1() As Object
        accounts11 = ""
        payee11 = ""
        amount1 = 0
        Dim id1 As Integer
        ' New rows get ids counting up from one above the current maximum. If max(id) is 41, the
        ' first inserted row gets fitid 42, the next 43.
        id1 = getidcnt1() + 1
        Do While reader1.Peek <> -1
            s = reader1.ReadLine
            ' Replace removes every occurrence of the tag character from the line, whereas Mid(s,
            ' 2) drops only the first character.
            If s.StartsWith("C") Then
                accounts11 = s.Replace("C", "")
            End If
            If s.StartsWith("!") Then
                ' A header such as "!Type:Bank" yields "Bank", which is later passed on as the
                ' account type.
                type1 = s.Replace("!Type:", "")
            End If
            If s.StartsWith("N") Then
                payee1 = s.Replace("N", "")
            End If
            If s.StartsWith("L") Then
                category11 = Mid(s, 2)
                checkcategory1(category11)
            End If
            If s.StartsWith("T") Then
                amount1 = Convert.ToDouble(s.Replace("T", ""))
            End If
            If s.StartsWith("P") Then
                ' P and M lines both append to payee11, so memo text is joined onto the payee with
                ' no separator. Single quotes are stripped.
                payee11 = payee11 + Mid(s, 2)
                If payee11.Contains("'") Then
                    payee11 = payee11.Replace("'", "")
                End If

            End If
            If s.StartsWith("M") Then
                payee11 = payee11 + Mid(s, 2)
                If payee11.Contains("'") Then
                    payee11 = payee11.Replace("'", "")
                End If
            End If
            If s.StartsWith("D") Then
                ' Apostrophes become slashes so that Convert.ToDateTime can parse the date later.
                date11 = s.Replace("D", "").Replace("'", "/")
            End If
            ' A caret line ends a record, and the fields gathered so far are written now.
            If s.StartsWith("^") Then
                If bank1 = "India" Then
                End If
                ' In an opening-balance record the category field holds the account name in
                ' brackets. For example, "[Checking]" becomes "Checking", which is also remembered
                ' as the account for the following transactions.
                If payee11 = "Opening Balance" Then
                    checkaccounts1(category11.Replace("[", "").Replace("]", ""), amount1, type1, date11)
                    accounts1_end1 = category11.Replace("[", "").Replace("]", "")
                    payee11 = ""
                Else
                    ' The sign of the amount picks the column. T150 stores credit1 150 with amount
                    ' 0. T-25.5 is negated and stores amount 25.5 with credit1 0.
                    If amount1 > 0 Then
                        ignorestr1 = "delete from tr1 where payee=@p0 and date=@p1 and amount='0'" & " and credit1=@p2"
                        ignoreparams1 = New Object() {payee11, date11, CStr(amount1)}
                        insstr1 = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid,category) values(@p0,@p1,'0',@p2,@p3,@p4,@p5)"
                        insparams1 = New Object() {payee11, CStr(Convert.ToDateTime(date11)), CStr(amount1), accounts1_end1, id1.ToString, category11}
                    Else
                        amount1 = -amount1
                        ignorestr1 = "delete from tr1 where payee=@p0 and date=@p1 and amount=@p2" & " and credit1='0'"
                        ignoreparams1 = New Object() {payee11, date11, CStr(amount1)}
                        insstr1 = "insert into tr1 (payee,date,amount,credit1,accounts1,fitid,category) values(@p0,@p1,@p2,'0',@p3,@p4,@p5)"
                        insparams1 = New Object() {payee11, CStr(Convert.ToDateTime(date11)), CStr(amount1), accounts1_end1, id1.ToString, category11}
                    End If
                    ' A row with the same payee, raw date text and value is removed first, and
                    ' errors from that delete are ignored. A failure of the insert below is not
                    ' caught and ends the import.
                    Try
                        insertparams1(ignorestr1, ignoreparams1)
                    Catch ex As Exception
                    End Try
                    Try
                    Catch ex As Exception
                    End Try
                    insertparams1(insstr1, insparams1)
                    id1 = id1 + 1
                    payee11 = ""
                End If
            End If
            If v_end1 = True Then

            End If
        Loop
        reader1.Close()
    End Sub
    ''' <summary>
    ''' Executes str1 exactly as given, with no parameters bound.
    ''' </summary>
    Public Sub insertdata111(ByVal str1 As String)
        Using connection1 As New SqlCeConnection
            connection1.ConnectionString = My.Settings.Test11ConnectionString
            connection1.Open()
            Dim cmm1 As New SqlCeCommand
            cmm1.Connection = connection1
            cmm1.CommandText = str1
            cmm1.ExecuteNonQuery()
            connection1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Runs one parameterised statement on a fresh connection. An array passed as the ParamArray
    ''' argument, like insparams1, is bound element by element.
    ''' </summary>
    Private Sub insertparams1(ByVal str1 As String, ByVal ParamArray values1() As Object)
        Using connection1 As New SqlCeConnection
            connection1.ConnectionString = My.Settings.Test11ConnectionString
            connection1.Open()
            Dim cmm1 As New SqlCeCommand
            cmm1.Connection = connection1
            cmm1.CommandText = str1
            addparams1(cmm1, values1)
            cmm1.ExecuteNonQuery()
            connection1.Close()
        End Using
    End Sub

    Private Sub addparams1(ByVal cmm1 As SqlCeCommand, ByVal ParamArray values1() As Object)
        For i1 As Integer = 0 To values1.Length - 1
            If values1(i1) Is Nothing Then
                cmm1.Parameters.AddWithValue("@p" & i1.ToString, "")
            Else
                cmm1.Parameters.AddWithValue("@p" & i1.ToString, values1(i1))
            End If
        Next
    End Sub

End Class
