' Imports the contents of bank statement files into the staging table temptr12 and updates account
' balances in tbalances1. When the form loads, it starts a worker thread that empties temptr12,
' scans the import folder and sends each file to loadbal1 or readfile1 depending on its name. It
' deletes a file only when parsing succeeds, then calls importrules1.updateall once and shows
' every collected message in a single box. Statement rows are written through the shared
' connection con11, which the worker opens, while the lookup functions open their own connections.
' A timer closes the form when the worker ends.
Imports System
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Threading
Public Class bulkofxall1
    Public ar1() As Date
    Public t1 As Thread
    ''' <summary>
    ''' Set from getdate when a statement's account already exists; loadbal1 uses it as the earliest
    ''' allowed balance date. A statement that creates a new account does not set it, so it keeps
    ''' whatever value it had before.
    ''' </summary>
    Public _currentdt1 As Date
    ''' <summary>
    ''' Collects messages from the worker and both parsers. It is reset when the run starts and
    ''' shown once at the end.
    ''' </summary>
    Public _err1 As String
    ''' <summary>
    ''' The worker opens this connection before processing any file and closes it after all files.
    ''' The insertdata overloads use it, so they only work while it is open.
    ''' </summary>
    Public con11 As New SqlCeConnection

    ''' <summary>
    ''' The connection string is set before the thread starts because the worker opens con11
    ''' straight away.
    ''' </summary>
    Private Sub bulkofxall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        con11.ConnectionString = My.Settings.Test11ConnectionString()
        t1 = New Thread(AddressOf processofx1)
        t1.Start()
        Timer1.Start()
    End Sub

    Sub processofx1()
        Dim db1 As New database1
        ' Emptied first so that temptr12 holds only rows from this run when updateall reads it.
        db1.insertdata1("Delete from temptr12")

        con11.Open()
        _err1 = ""
        ' The executable's folder is the default; importdir1 replaces it only when it is non-empty
        ' and the folder exists.
        Dim imppath1 As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
        If My.Settings.importdir1.Length > 0 Then
            If My.Computer.FileSystem.DirectoryExists(My.Settings.importdir1) = True Then
                imppath1 = My.Settings.importdir1
            End If
        End If

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(imppath1)

            ' The test is a substring of the upper-cased file name. OFX is checked first, so a
            ' name containing both goes to the OFX branch.
            If System.IO.Path.GetFileName(foundFile).ToUpper.Contains("OFX") Then
                ' The file is deleted only if loadbal1 returns normally. A file that throws stays
                ' in the folder and adds a message.
                Try
                    loadbal1(foundFile)
                    My.Computer.FileSystem.DeleteFile(foundFile)
                Catch ex As Exception
                    _err1 += "Could not process " & foundFile & ". Invalid format." & vbCrLf
                End Try
            ElseIf System.IO.Path.GetFileName(foundFile).ToUpper.Contains("QIF") Then
                Try
                    ' readfile1 replaces the "Test" account with the prefix of the file name, and
                    ' "US" does not change the rows it writes.
                    readfile1(foundFile, "US", "Test")
                    My.Computer.FileSystem.DeleteFile(foundFile)
                Catch ex As Exception
                    _err1 += "Could not process " & foundFile & ". Invalid format." & vbCrLf
                End Try
            End If
        Next
        Dim ir1 As New importrules1
        ' Runs once, after every file in the folder has been staged.
        ir1.updateall()
        If _err1.Length > 0 Then MsgBox(_err1)
        con11.Close()

    End Sub

    ''' <summary>
    ''' Reads the ACCTID value and maps it to an account name, creating a tbalances1 row when none
    ''' matches. Each STMTTRN block becomes a temptr12 row, and the LEDGERBAL amount and date then
    ''' overwrite the account's balance.
    ''' </summary>
    Public Sub loadbal1(ByVal filename1 As String)
        Dim account1 As String = ""
        Dim baldate1 As String, dtstart1 As String, ofxid1 As String
        Dim ledgerbal1 As Decimal
        Dim idstart1 As Integer, idend1 As Integer

        Dim content As String = My.Computer.FileSystem.ReadAllText(filename1)
        ' The + 8 skips the "<ACCTID>" tag. The id runs up to "</CCACCTFROM>" or, if that is
        ' missing, up to "<ACCTTYPE>", with line breaks removed.
        idstart1 = content.IndexOf("<ACCTID>") + 8
        idend1 = 0
        idend1 = content.IndexOf("</CCACCTFROM>", idstart1)
        If idend1 = -1 Then idend1 = content.IndexOf("<ACCTTYPE>", idstart1)

        If idend1 > 0 Then
            ofxid1 = content.Substring(idstart1, idend1 - idstart1).Replace(vbCr, "").Replace(vbLf, "")
            account1 = getaccount(ofxid1)
        Else
            ofxid1 = ""
        End If
        ' With no end marker found the id stays empty and the exception makes processofx1 keep the
        ' file.
        If ofxid1 = "" Then
            _err1 += "Account not found for " & filename1 & "." & vbCrLf
            Throw New Exception("Account not found for " & filename1 & ".")
        Else
            If account1 = "" Then
                _err1 += "New account created for " & ofxid1 & "." & vbCrLf
                Dim sql1 As String
                account1 = ofxid1
                ' An unknown id becomes its own account name, with a balance of 1200, type Savings
                ' and a date ten years before today.
                Dim balance As Double = 1200
                sql1 = "insert into tbalances1 (name1,acctid,type1,date1,balance) values(@p0,@p1,'" & "Savings" & "','" & Now.Date.AddYears(-10) & "','" & balance & "')"
                insertdata(sql1, account1, ofxid1)
            Else
                _currentdt1 = getdate(ofxid1)
            End If

            Dim pos1 As Integer = InStr(content, "<DTSTART>")
            dtstart1 = ""
            dtstart1 = content.Substring(content.IndexOf("<DTSTART>"), 17).Replace("<DTSTART>", "")
            Dim dtend1 As String
            dtend1 = content.Substring(content.IndexOf("<DTEND>"), 17).Replace("<DTEND>", "")
            Dim dtasof1 As String
            ' Each pass takes one block from "<STMTTRN>" to its closing tag. A result of -1 from
            ' IndexOf ends the loop.
            pos1 = content.IndexOf("<STMTTRN>", 1)

            Dim amt1 As Decimal

            Dim trnend1 As Integer
            While pos1 > 1
                trnend1 = content.IndexOf("</STMTTRN>", pos1)
                ' The + 10 keeps the whole "</STMTTRN>" inside trn1.
                Dim trn1 As String = content.Substring(pos1, trnend1 - pos1 + 10)
                ' The fields are cut out by position, so the parsing needs TRNTYPE, DTPOSTED,
                ' TRNAMT and FITID in this order, with NAME later in the block.
                Dim pos2 As Integer = trn1.IndexOf("<DTPOSTED>")
                ' 18 is the length of "<STMTTRN>" plus "<TRNTYPE>", so trntype1 is the TRNTYPE value
                ' when it follows directly.
                Dim pos3 As Integer = 18
                Dim trntype1 As String = Trim(trn1.Substring(pos3, pos2 - pos3))

                pos3 = pos2
                pos2 = trn1.IndexOf("<TRNAMT>")
                pos3 = pos3 + 10
                ' The + 10 skips "<DTPOSTED>", and the last four characters before "<TRNAMT>" are
                ' dropped. Only the first eight characters (YYYYMMDD) are used later.
                Dim dtposted1 As String = Trim(trn1.Substring(pos3, pos2 - pos3 - 4))
                pos3 = pos2
                pos2 = trn1.IndexOf("<FITID>")
                pos3 = pos3 + 8
                Dim trnamt1 As String = Trim(trn1.Substring(pos3, pos2 - pos3))
                trnamt1 = trnamt1.Replace(vbCr, "")
                pos3 = pos2
                pos2 = trn1.IndexOf("<", pos3 + 7)
                pos3 = pos3 + 7
                ' The FITID value ends at the next "<" after the tag.
                Dim fitid1 As String = Trim(trn1.Substring(pos3, pos2 - pos3))
                fitid1 = fitid1.Replace(vbCr, "").Replace(vbLf, "")
                pos3 = trn1.IndexOf("<NAME>")
                pos2 = trn1.IndexOf("</STMTTRN>")

                pos3 = pos3 + 6
                ' Everything from after "<NAME>" to the closing tag is kept, so any tags that
                ' follow NAME become part of the payee text.
                Dim payee1 As String = Trim(trn1.Substring(pos3, pos2 - pos3))
                payee1 = payee1.Replace("'", "")
                payee1 = payee1.Replace(vbCr, "").Replace(vbLf, "")
                pos3 = pos2
                ' YYYYMMDD is reordered to MM/DD/YYYY before conversion, which follows the current
                ' culture's date format.
                Dim date2 As String = dtposted1.Substring(4, 2) & "/" & dtposted1.Substring(6, 2) & "/" & dtposted1.Substring(0, 4)

                Dim date1 As Date = Convert.ToDateTime(date2)
                Dim sql2 As String
                ' A negative amount is stored negated in amount with credit1 0; any other amount
                ' goes to credit1. For example, -25.50 gives amount 25.50 and credit1 0.
                If Convert.ToDouble(trnamt1) < 0 Then
                    amt1 = Convert.ToDecimal(trnamt1) * -1
                    sql2 = "Insert into temptr12(date1,payee,amount,credit1,accounts,fitid) values('" & date1 & "',@p0,'" & amt1 & "','" & "0" & "',@p1,@p2)"
                Else
                    sql2 = "Insert into temptr12(date1,payee,amount,credit1,accounts,fitid) values('" & date1 & "',@p0,'0','" & Convert.ToDecimal(trnamt1) & "',@p1,@p2)"
                End If

                ' account1 is the account name here, not the OFX id.
                insertdata(sql2, payee1, account1, fitid1)
                ' The next search starts at the closing tag of the block just read.
                pos1 = content.IndexOf("<STMTTRN>", trnend1)

            End While
            ' LEDGERBAL is looked for after the last transaction. With no transactions, trnend1 is 0
            ' and the search starts at the beginning.
            pos1 = content.IndexOf("<BALAMT>", trnend1)
            pos1 = pos1 + 8
            Dim pos6 As Integer = content.IndexOf("<DTASOF>", pos1)
            ' The ledger balance is the text between "<BALAMT>" and "<DTASOF>".
            ledgerbal1 = Convert.ToDecimal(content.Substring(pos1, pos6 - pos1))
            pos1 = pos6 + 8
            pos6 = content.IndexOf("</LEDGERBAL>", pos1)
            dtasof1 = content.Substring(pos1, pos6 - pos1)
            baldate1 = Convert.ToDateTime(dtasof1.Substring(4, 2) & "/" & dtasof1.Substring(6, 2) & "/" & dtasof1.Substring(0, 4))
            ' The balance date is never moved earlier than the date already stored for the
            ' account.
            If CDate(baldate1) < _currentdt1 Then
                baldate1 = _currentdt1
            Else
            End If

            ' The row is matched by account name, and its acctid is rewritten with the statement's
            ' id.
            Dim sql7 As String = "update tbalances1 set balance='" & ledgerbal1 & "', date1='" & baldate1 & "', acctid=@p0 where name1=@p1"
            'update the balance in bal table
            Try
                ' A failed update is ignored, so the file is still treated as processed and
                ' deleted.
                insertdata(sql7, ofxid1, account1)
            Catch ex As Exception

            End Try

            Try

            Catch ex As Exception

            End Try

        End If

    End Sub
    Sub insertdata(ByVal str1 As String)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con11
        cmd1.CommandText = str1

        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub insertdata(ByVal str1 As String, ByVal ParamArray values() As Object)
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con11
        cmd1.CommandText = str1
        For i As Integer = 0 To values.Length - 1
            cmd1.Parameters.AddWithValue("@p" & i, values(i))
        Next

        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Returns the name1 of the last matching row, or "" if none matches. It uses its own
    ''' connection, so it does not depend on con11.
    ''' </summary>
    Public Function getaccount(ByVal acctid As String)
        Dim account1 As String = ""
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString()
            con1.Open()

            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select name1 from tbalances1 where acctid=@p0"
            cmd1.Parameters.AddWithValue("@p0", If(acctid, ""))
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader

            While dr1.Read
                account1 = dr1.GetString(0)

            End While
            dr1.Close()
            con1.Close()
        End Using
        Return account1
    End Function
    ''' <summary>
    ''' Returns the date1 of the last matching row, or the fixed default parsed at the start if none
    ''' matches.
    ''' </summary>
    Public Function getdate(ByVal acctid As String) As Date
        Dim date1 As Date = Convert.ToDateTime("01/01/2000")
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString()
            con1.Open()

            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "Select date1 from tbalances1 where acctid=@p0"
            cmd1.Parameters.AddWithValue("@p0", If(acctid, ""))
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader

            While dr1.Read
                date1 = Convert.ToDateTime(dr1.GetValue(0))

            End While
            dr1.Close()
            con1.Close()
        End Using

        Return date1
    End Function

    ''' <summary>
    ''' Aborts the worker and closes the form only while the worker is running. Otherwise the click
    ''' does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If t1.IsAlive Then
            Try
                t1.Abort()
                Me.Close()
            Catch ex As Exception

            End Try


        Else

        End If
    End Sub

    ''' <summary>
    ''' Polls the worker and stops the timer and closes the form once the thread has finished.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If t1.IsAlive Then

        Else
            Timer1.Stop()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Parses a QIF file into temptr12 rows. The account name is the part of the file name before
    ''' the first "-"; for example, "Checking-march.qif" gives "Checking", and a name with no "-" is
    ''' used whole.
    ''' </summary>
    Sub readfile1(ByVal str1 As String, ByVal bank1 As String, ByVal accounts1 As String)
        Try
            accounts1 = System.IO.Path.GetFileName(str1).Split("-"c)(0)


        Catch ex As Exception
            _err1 += "Invalid filename for file " & str1 & ". Please try manual import." & vbCrLf
            Exit Sub
        End Try
        Dim reader1 As System.IO.StreamReader
        reader1 = My.Computer.FileSystem.OpenTextFileReader(str1)


        Dim skipheader1 As Boolean = False
        Dim categ1 As String = ""
        Dim payee1 As String = ""
        Dim amount As Double = 0
        ' Row ids start one above the highest id in tr1 and increase by one for each record.
        Dim fitid1 As Integer = getidcnt1() + 1
        Do While reader1.Peek <> -1
            Dim line1 As String = reader1.ReadLine

            If line1.StartsWith("C") Then categ1 = line1.Replace("C", "")
            If line1.StartsWith("N") Then
                Dim num1 As String = line1.Replace("N", "")
            End If
            If line1.StartsWith("T") Then
                amount = Convert.ToDouble(line1.Replace("T", "").Replace("$", ""))
            End If
            If line1.StartsWith("P") Then
                ' P and M lines are both appended to payee1. It is cleared after each record.
                payee1 += Mid(line1, 2)
                If payee1.Contains("'") Then
                    payee1 = payee1.Replace("'", "")
                End If
            End If
            If line1.StartsWith("M") Then
                payee1 += Mid(line1, 2)
                If payee1.Contains("'") Then
                    payee1 = payee1.Replace("'", "")
                End If

            End If
            ' A local declared without an initializer inside a loop keeps its value between
            ' iterations in VB, so the date from the D line is still there when "^" arrives.
            Dim d1 As String
            If line1.StartsWith("D") Then
                ' Apostrophes become slashes so that the date can be parsed by Convert.ToDateTime.
                d1 = line1.Replace("D", "").Replace("'", "/")
            End If
            ' A "^" line ends a record. A positive amount goes to credit1; zero or a negative
            ' amount is negated into amount.
            If line1.StartsWith("^") Then
                If bank1 = "India" Then

                End If
                Dim sql2, delsql As String
                If amount > 0 Then
                    delsql = "delete from tr1 where payee='" & payee1 & "' and date='" & d1 & "' and amount='0' and credit1='" & amount & "'"
                    sql2 = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@p0,'" & Convert.ToDateTime(d1) & "','" & "0" & "','" & amount & "',@p1,'" & fitid1.ToString & "')"
                Else
                    amount = -amount
                    delsql = "delete from tr1 where payee='" & payee1 & "' and date='" & d1 & "' and amount='" & amount & "' and credit1='0'"
                    sql2 = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@p0,'" & Convert.ToDateTime(d1) & "','" & amount & "','" & "0" & "',@p1,'" & fitid1.ToString & "')"
                End If
                ' The payee is copied before payee1 is cleared for the next record.
                Dim payeeval1 As String = payee1
                Try
                    fitid1 += 1
                    payee1 = ""
                Catch ex As Exception

                End Try
                insertdata(sql2, payeeval1, accounts1)
            End If
            If skipheader1 = True Then

            End If
        Loop
        reader1.Close()
    End Sub

    Public Function getidcnt1() As Integer
        Dim con1 As New SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString()

        con1.Open()
        Dim cmd1 As New SqlCeCommand
        cmd1.Connection = con1
        Dim id1 As Integer = 0
        cmd1.CommandText = "Select max(id) from tr1"
        Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
        While dr1.Read

            Try
                ' On an empty tr1 the max is NULL and the conversion fails, so the id stays 0.
                id1 = Convert.ToInt32(dr1.GetValue(0))
            Catch ex As Exception

            End Try

        End While
        dr1.Close()
        con1.Close()
        Return id1


    End Function
End Class
