' Imports transactions for every stored account that has auto-import enabled and credentials, one
' account at a time. autoimport1 reads each qualifying row from tbalances1 into the shared fields.
' It then starts the matching per-bank import method on an STA thread and pumps messages until
' that thread ends, so each import method reads the fields of the row that started it. The import
' methods pass those fields to a per-bank class constructor and, on failure, append to error1
' (with exception detail) and error2 (short text). After all rows, autoimport1 shows the collected
' short errors and can send the detailed text through sendmail1.
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Threading

Public Class autoimportallaccounts1
    ''' <summary>
    ''' Holds the most recently started import thread; autoimport1 polls it, and it keeps pointing
    ''' at that thread even for later rows whose bank matches no branch.
    ''' </summary>
    Public t1 As Thread
    ''' <summary>
    ''' Per-row values copied from the current tbalances1 row; the import methods read them on the
    ''' worker thread, so they must not change until that thread ends.
    ''' </summary>
    Dim username As String
    Dim password As String
    Dim bank1 As String
    Dim type1 As String
    Dim state1 As String
    Dim acctid As String
    Dim accounts As String
    ''' <summary>
    ''' error1 collects messages with exception text for the mailed report, and error2 collects the
    ''' short per-bank lines shown to the user; both are reset at the start of autoimport1.
    ''' </summary>
    Dim error1 As String
    Dim error2 As String

    ''' <summary>
    ''' Runs synchronously on the calling thread and returns only after every import thread it
    ''' started has finished, because it waits on each one in turn.
    ''' </summary>
    Sub autoimport1()
        Me.error1 = ""
        Me.error2 = ""
        'check if bank profile activate
        If My.Settings.lite1 = True Then
            Dim c1 As New cs4.StringCipher
            Try
                If c1.DecryptString128Bit(My.Settings.bankac1, "YOUR_BANK_PROFILE_KEY") = "no" Then
                    MsgBox("Please activate bank profile from Help menu.", MsgBoxStyle.Information, "Information")
                    Return
                End If
            Catch ex As Exception
                MsgBox("Please activate bank profile from Help menu.", MsgBoxStyle.Information, "Information")
                Return
            End Try
        End If
        'count of accounts
        Dim count1 As Integer = 0
        Using dbconnection As New SqlCeConnection
            Dim dbcommand As SqlCeCommand

            Dim dbreader1 As SqlCeDataReader
            dbconnection.ConnectionString = My.Settings.Test11ConnectionString
            dbconnection.Open()
            dbcommand = New SqlCeCommand
            dbcommand.Connection = dbconnection

            ' temptr12 is emptied before any import starts, on every run.
            dbcommand.CommandText = "Delete from temptr12"
            dbcommand.ExecuteNonQuery()
            dbcommand.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1"

            dbcommand.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1 where supported1='Yes'"
            dbcommand.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1 where supported1='Yes' and userid <> 'na' and password <> 'na'"
            ' The last assignment is the query that runs: only rows with supported1='Yes' whose
            ' userid and password are both not 'na'. Rows with NULL in those columns also fail the
            ' <> tests and are skipped.
            dbcommand.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1 where ((supported1='Yes') and (userid <> 'na')) AND  (supported1='Yes' and password <> 'na')"
            dbreader1 = dbcommand.ExecuteReader()
            ' count1 counts every selected row, whether or not its bank matches a branch below, so
            ' a row with an unrecognised bank still suppresses the "not supported" message.
            Do While dbreader1.Read()
                count1 = count1 + 1
                ' Each column is read in its own Try, so a NULL or non-string value in one column
                ' becomes an empty string instead of aborting the whole run.
                Try
                    'account name
                    accounts = dbreader1.GetString(0)
                Catch ex As Exception
                    accounts = ""
                End Try
                Try
                    'account id
                    acctid = dbreader1.GetString(1)
                Catch ex As Exception
                    acctid = ""
                End Try
                Try
                    'type1
                    type1 = dbreader1.GetString(2)
                Catch ex As Exception
                    type1 = ""
                End Try
                Try
                    'username
                    username = dbreader1.GetString(3)
                Catch ex As Exception
                    username = ""
                End Try
                Try
                    'password
                    password = dbreader1.GetString(4)
                Catch ex As Exception
                    password = ""
                End Try
                Try
                    'bank1
                    bank1 = dbreader1.GetString(5)
                Catch ex As Exception
                    bank1 = ""
                End Try
                Try
                    'state1
                    state1 = dbreader1.GetString(6)
                Catch ex As Exception
                    state1 = ""
                End Try
                ' The bank name must match one of these strings exactly, including case and
                ' spacing; any other value starts no thread for this row.
                If Me.bank1 = "State Bank of India" Then
                    Me.t1 = New Thread(AddressOf importsbi1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()
                ElseIf Me.bank1 = "Axis Bank" Then
                    Me.t1 = New Thread(AddressOf importaxis1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()
                ElseIf Me.bank1 = "ICICI Bank" Then
                    Me.t1 = New Thread(AddressOf importicici1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()

                ElseIf Me.bank1 = "Wells Fargo" Then
                    Me.t1 = New Thread(AddressOf importwellsfargo1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()

                ElseIf Me.bank1 = "Bank of America" Then
                    Me.t1 = New Thread(AddressOf importboa1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()

                ElseIf Me.bank1 = "Chase" Then
                    Me.t1 = New Thread(AddressOf importchase1)
                    Me.t1.SetApartmentState(ApartmentState.STA)
                    Me.t1.Start()
                End If

                ' The next row overwrites the shared fields, so each import must finish before the
                ' loop moves on. DoEvents keeps messages pumping while waiting. t1 is still Nothing
                ' when no row so far had a recognised bank.
                Do While Me.t1 IsNot Nothing AndAlso Me.t1.IsAlive
                    Application.DoEvents()
                Loop


            Loop
            dbreader1.Close()
            dbconnection.Close()
        End Using

        ' count1 = 0 means the query returned no rows, not that every import failed.
        If count1 = 0 Then
            MsgBox("Either your accounts are not supported for auto import or the settings are not correct. Please check your settings and download the latest update or contact support@finance-helpdesk.example.", MsgBoxStyle.Information, "Information")
        Else
            ' error1 is non-empty only when at least one import method caught an exception. The
            ' prompt shows the short error2 lines, answering Yes sends the detailed error1 text,
            ' and a failure to send is ignored.
            If Me.error1.Length > 0 Then
                error2 = error2 & vbCrLf & "Please check your account settings and try again later. If that does not work, please contact support."
                error2 = error2 & vbCrLf & "Report error?"
                If MsgBox(Me.error2, MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes Then
                    Dim s1 As New sendmail1
                    Try
                        s1.sendmail11(Me.error1)
                    Catch ex As Exception

                    End Try
                End If
            Else

            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread started by autoimport1; all its work is the constructor call, and
    ''' the created object is not used afterwards.
    ''' </summary>
    Sub importsbi1()

        Try
            Dim s1 As New sbi2(username, password, accounts, acctid)
        Catch ex As Exception

            Me.error1 = Me.error1 & "Error importing State Bank of India. " & ex.Message & vbCrLf
            error2 = error2 & "Error importing State Bank of India. " & vbCrLf
        End Try
        
    End Sub
    Sub importaxis1()

        Try
            Dim axis1 As New Axis12(username, password, accounts, acctid, type1)
        Catch ex As Exception
            Me.error1 = Me.error1 & "Error importing Axis Bank. " & ex.Message & vbCrLf
            error2 = error2 & "Error importing Axis Bank. " & vbCrLf
        End Try
        

    End Sub
    Sub importicici1()
        Try
            Dim icici12 As New icici1(username, password, accounts, acctid)
        Catch ex As Exception
            Me.error1 = Me.error1 & "Error importing ICICI Bank. " & ex.Message & vbCrLf
            error2 = error2 & "Error importing ICICI Bank. " & vbCrLf
        End Try
        
    End Sub
    Sub importwellsfargo1()
        Try
            ' Unlike the other import methods, this one passes acctid before accounts.
            Dim wells As New WF(username, password, acctid, accounts, type1)
        Catch ex As Exception
            Me.error1 = Me.error1 & "Error importing Wells Fargo. " & ex.Message & vbCrLf
            error2 = error2 & "Error importing Wells Fargo. " & vbCrLf
        End Try
        
    End Sub
    Sub importboa1()
        Try
            ' The loop runs once, passing i1 = 0 as the last argument; only this import also
            ' receives state1.
            For i1 As Integer = 0 To 0
                Dim boa12 As New boa1(username, password, accounts, acctid, type1, Me.state1, i1)
            Next
        Catch ex As Exception
            Me.error1 = Me.error1 & "Error importing Bank of America. " & ex.Message & vbCrLf

            error2 = error2 & "Error importing Bank of America. " & vbCrLf
        End Try


    End Sub
    Sub importchase1()
        Try
            Dim chase12 As New Chase(username, password, accounts, acctid, type1)
        Catch ex As Exception
            Me.error1 = Me.error1 & "Error importing Chase. " & ex.Message & vbCrLf
            error2 = error2 & "Error importing Chase. " & vbCrLf
        End Try


    End Sub

End Class
