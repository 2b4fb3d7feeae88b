Imports System.Data.SqlServerCe
''' <summary>
''' Adds one account at a time to tbalances1 (Accounts > Add Accounts, and the modal "add an
''' account first" step before a QIF or Microsoft Money import). It follows the rules of the
''' Add, View or Edit Accounts grid (ball1): a credit account's balance is stored negative,
''' blank user ID, password and state are stored as "na", and the automatic import flag comes
''' from the bank and the account type.
''' </summary>
Public Class accounts1

    Private Sub accounts1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadlist1(ComboBox1.Items, "Select type1 from accounttype1")
        loadlist1(ComboBox2.Items, "Select banks1 from banksall1")
        loadlist1(ListBox1.Items, "Select name1 from tbalances1 order by name1")
        ' "Other" is the choice ball1 gives a blank type or bank.
        ComboBox1.SelectedItem = "Other"
        ComboBox2.SelectedItem = "Other"
        DateTimePicker1.Value = Now.Date
    End Sub

    Private Sub loadlist1(ByVal items1 As System.Collections.IList, ByVal sql1 As String)
        items1.Clear()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = sql1
            Dim dr1 As SqlCeDataReader = cmd1.ExecuteReader
            While dr1.Read
                items1.Add(dr1.GetValue(0).ToString)
            End While
            dr1.Close()
            con1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The same support rules as ball1.Button1_Click: the first matching bank wins.
    ''' </summary>
    Public Function supported1(ByVal bank1 As String, ByVal type1 As String) As String
        Dim t As String = type1.ToUpper
        If bank1 = "State Bank of India" OrElse bank1 = "ICICI Bank" Then
            Return If(t.Contains("SAVINGS"), "Yes", "No")
        ElseIf bank1.Contains("Axis") Then
            Return If(t.Contains("OPERATIVE") OrElse t.Contains("TERM"), "Yes", "No")
        ElseIf bank1.Contains("America") Then
            Return If(t.Contains("CREDIT"), "Yes", "No")
        ElseIf bank1.Contains("Fargo") Then
            Return "Yes"
        ElseIf bank1.Contains("Chase") Then
            Return If(t.Contains("CREDIT"), "Yes", "No")
        End If
        Return "No"
    End Function

    ''' <summary>
    ''' Checks the entry and saves it. Returns False, after a message, when nothing was saved.
    ''' </summary>
    Public Function addaccount1() As Boolean
        Dim name1 As String = TextBox1.Text.Trim
        If name1 = "" Then
            MsgBox("Please enter the account name.", MsgBoxStyle.Information, "Information")
            Return False
        End If
        Dim bal1 As String = TextBox3.Text.Trim
        If bal1 = "" Then bal1 = "0"
        If Not IsNumeric(bal1) Then
            MsgBox("Balance must be numeric.", MsgBoxStyle.Information, "Information")
            Return False
        End If
        Dim balance As Double = Convert.ToDouble(bal1)
        Dim type1 As String = If(ComboBox1.Text = "", "Other", ComboBox1.Text)
        Dim bank1 As String = If(ComboBox2.Text = "", "Other", ComboBox2.Text)
        If type1.ToLower.Contains("credit") Then balance = -Math.Abs(balance)
        Try
            Using con1 As New SqlCeConnection
                con1.ConnectionString = My.Settings.Test11ConnectionString
                con1.Open()
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = con1
                cmd1.CommandText = "Insert into tbalances1(name1,acctid,type1,balance,date1,userid,password,bank1,state1,supported1) values(@name1,@acctid,@type1,@balance,@date1,'na','na',@bank1,'na',@supported1)"
                cmd1.Parameters.AddWithValue("@name1", name1)
                cmd1.Parameters.AddWithValue("@acctid", If(TextBox2.Text.Trim = "", "na", TextBox2.Text.Trim))
                cmd1.Parameters.AddWithValue("@type1", type1)
                cmd1.Parameters.AddWithValue("@balance", balance)
                cmd1.Parameters.AddWithValue("@date1", DateTimePicker1.Value.Date)
                cmd1.Parameters.AddWithValue("@bank1", bank1)
                cmd1.Parameters.AddWithValue("@supported1", supported1(bank1, type1))
                cmd1.ExecuteNonQuery()
                con1.Close()
            End Using
        Catch ex As Exception
            MsgBox("The account could not be added. An account named " & name1 & " may already exist." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
            Return False
        End Try
        Dim acc1 As New classacc1
        acc1.loadaccounts()
        loadlist1(ListBox1.Items, "Select name1 from tbalances1 order by name1")
        Label9.Text = name1 & " has been added."
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        addaccount1()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim help1 As New contexthelp1
        help1.RichTextBox1.Text = New helpall1().newaccounts()
        help1.ShowDialog()
    End Sub
End Class
