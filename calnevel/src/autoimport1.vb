Imports System.Data.SqlServerCe
''' <summary>
''' Web Import and Automatic Web Import (One Time), and ball1's "Import single account": imports one
''' chosen account through its bank's importer. State Bank of India, ICICI Bank and Axis Bank work
''' in this form's browser (sbi3, icici2 and AxisBank); Wells Fargo, Bank of America and Chase run
''' their own (WF, boa1, Chase), as in autoimportallaccounts1. The accounts listed are the ones set
''' up for automatic import, found by the same query.
''' </summary>
Public Class autoimport1
    Private Sub autoimport1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadaccounts1()
    End Sub

    Public Sub loadaccounts1()
        ComboBox1.Items.Clear()
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "Select name1,acctid,type1,userid,password,bank1,state1 from tbalances1 where ((supported1='Yes') and (userid <> 'na')) AND  (supported1='Yes' and password <> 'na')"
            Dim r1 As SqlCeDataReader = cmd1.ExecuteReader()
            While r1.Read()
                ComboBox1.Items.Add(r1.GetValue(0).ToString)
            End While
            r1.Close()
            con.Close()
        End Using
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
            Label3.Text = ""
        Else
            Label3.Text = "No account is set up for web import. Add the bank, user id and password of your accounts in Accounts > Add View or Edit Accounts."
        End If
    End Sub

    ''' <summary>
    ''' Imports the account through its bank's importer. Returns "" when done, otherwise the message
    ''' to show.
    ''' </summary>
    Public Function import1(ByVal account1 As String) As String
        'check if bank profile activate, as autoimportallaccounts1 does
        If My.Settings.lite1 = True Then
            Dim c1 As New cs4.StringCipher
            Try
                If c1.DecryptString128Bit(My.Settings.bankac1, "YOUR_BANK_PROFILE_KEY") = "no" Then
                    Return "Please activate bank profile from Help menu."
                End If
            Catch ex As Exception
                Return "Please activate bank profile from Help menu."
            End Try
        End If
        Dim acctid, type1, username, password, bank1, state1 As String
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con
            cmd1.CommandText = "Select acctid,type1,userid,password,bank1,state1 from tbalances1 where name1=@name1"
            cmd1.Parameters.AddWithValue("@name1", account1)
            Dim r1 As SqlCeDataReader = cmd1.ExecuteReader()
            If Not r1.Read() Then
                r1.Close()
                Return "Please select an account."
            End If
            acctid = r1.GetValue(0).ToString
            type1 = r1.GetValue(1).ToString
            username = r1.GetValue(2).ToString
            password = r1.GetValue(3).ToString
            bank1 = r1.GetValue(4).ToString
            state1 = r1.GetValue(5).ToString
            r1.Close()
            con.Close()
        End Using
        Try
            If bank1 = "State Bank of India" Then
                Dim importer1 As New sbi3(WebBrowser1, username, password, account1, acctid)
            ElseIf bank1 = "ICICI Bank" Then
                Dim importer1 As New icici2(WebBrowser1, username, password, account1)
            ElseIf bank1 = "Axis Bank" Then
                Dim importer1 As New AxisBank(WebBrowser1, username, password, account1, acctid, type1)
            ElseIf bank1 = "Wells Fargo" Then
                Dim importer1 As New WF(username, password, acctid, account1, type1)
            ElseIf bank1 = "Bank of America" Then
                Dim importer1 As New boa1(username, password, account1, acctid, type1, state1, 0)
            ElseIf bank1 = "Chase" Then
                Dim importer1 As New Chase(username, password, account1, acctid, type1)
            Else
                Return "This account's bank is not supported for web import. Please import its statements manually."
            End If
        Catch ex As Exception
            Return "Error importing " & bank1 & ". " & ex.Message & vbCrLf & "Please check your account settings and try again later."
        End Try
        Return ""
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("Please select an account.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Button1.Enabled = False
        Label3.Text = "Please wait while we import your transactions."
        Dim mess1 As String = import1(ComboBox1.Text)
        Label3.Text = ""
        Button1.Enabled = True
        If mess1 = "" Then
            mess1 = "Import completed."
        End If
        MsgBox(mess1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
