Imports System.Data.SqlServerCe
Imports System.Globalization
Imports ExcelDataReader
''' <summary>
''' Imports an xls, xlsx or csv statement into an account. My.Settings.bank1, set by the caller
''' just before New, picks the layout ("sbi", "icici", "citi", or "" for the custom layout that
''' Help > Sample CSV and Sample Excel show; rules1 is always "CSV"). The rows are staged in
''' temptr12 and importrules1 categorises them into tr1.
''' </summary>
Public Class upload1
    Public bank11 As String

    Public Sub New()
        InitializeComponent()
        bank11 = My.Settings.bank1
        Select Case bank11
            Case "sbi" : Me.Text = "Import State Bank of India statement"
            Case "icici" : Me.Text = "Import ICICI Bank statement"
            Case "citi" : Me.Text = "Import Citibank India statement"
        End Select
        Label1.Text &= " Columns: " & layout1(bank11)
    End Sub

    ''' <summary>
    ''' The header row of each layout. The Indian banks write dates day first (05/01/2024 or
    ''' 05 Jan 2024); the custom layout uses the program's month-first dates (01/05/2024).
    ''' </summary>
    Public Shared Function layout1(ByVal bank1 As String) As String
        Select Case bank1
            Case "sbi" : Return "Txn Date, Value Date, Description, Ref No./Cheque No., Debit, Credit, Balance"
            Case "icici" : Return "Transaction Date, Cheque Number, Transaction Remarks, Amount (INR), Cr/Dr, Balance (INR)"
            Case "citi" : Return "Date, Transaction Details, Withdrawals, Deposits, Balance"
            Case Else : Return "Date, Payee, Amount, Credit"
        End Select
    End Function

    Private Sub upload1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ofxmall1.loadaccounts1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Reads every row of the sheet or csv file as cell values (Excel dates come as Date).
    ''' </summary>
    Public Function readrows1(ByVal file1 As String) As List(Of Object())
        Dim rows1 As New List(Of Object())
        Using st1 As System.IO.FileStream = System.IO.File.OpenRead(file1)
            Dim rd1 As IExcelDataReader
            If System.IO.Path.GetExtension(file1).ToLower = ".csv" Then
                rd1 = ExcelReaderFactory.CreateCsvReader(st1)
            Else
                ' Some banks save their "xls" statements as tab-separated text.
                Try
                    rd1 = ExcelReaderFactory.CreateReader(st1)
                Catch ex As Exception
                    st1.Position = 0
                    rd1 = ExcelReaderFactory.CreateCsvReader(st1, New ExcelReaderConfiguration With {.AutodetectSeparators = New Char() {ControlChars.Tab}})
                End Try
            End If
            Using rd1
                While rd1.Read()
                    Dim r1(rd1.FieldCount - 1) As Object
                    For i As Integer = 0 To rd1.FieldCount - 1
                        r1(i) = rd1.GetValue(i)
                    Next
                    rows1.Add(r1)
                End While
            End Using
        End Using
        Return rows1
    End Function

    Public Function parsedate1(ByVal v1 As Object, ByRef d1 As Date) As Boolean
        If TypeOf v1 Is Date Then
            d1 = CDate(v1)
            Return True
        End If
        Dim s1 As String = Convert.ToString(v1).Trim
        If bank11 = "" Then Return Date.TryParse(s1, d1)
        Return Date.TryParseExact(s1, New String() {"d/M/yyyy", "d/M/yy", "d-M-yyyy", "d-M-yy", "d MMM yyyy", "d-MMM-yyyy", "d-MMM-yy"}, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, d1)
    End Function

    ''' <summary>
    ''' "1,250.00", "INR 40" and "Rs. 40" are read as numbers; an empty cell is 0.
    ''' </summary>
    Public Function parseamount1(ByVal v1 As Object, ByRef a1 As Double) As Boolean
        Dim s1 As String = Convert.ToString(v1, CultureInfo.InvariantCulture).Replace("INR", "").Replace("Rs.", "").Replace(",", "").Trim
        If s1 = "" Then
            a1 = 0
            Return True
        End If
        Return Double.TryParse(s1, NumberStyles.Float, CultureInfo.InvariantCulture, a1)
    End Function

    Public Function import1(ByVal file1 As String, ByVal account1 As String) As String
        If account1 = "" Then Return "Please select an account."
        If Not My.Computer.FileSystem.FileExists(file1) Then Return "Please select a file."
        Dim invalid1 As String = "Could not process " & file1 & ". Invalid format."
        ' Columns of date, payee, money out, money in and the Cr/Dr mark (-1 when the layout has none).
        Dim cols1() As Integer
        Select Case bank11
            Case "sbi" : cols1 = New Integer() {0, 2, 4, 5, -1}
            Case "icici" : cols1 = New Integer() {0, 2, 3, 3, 4}
            Case "citi" : cols1 = New Integer() {0, 1, 2, 3, -1}
            Case Else : cols1 = New Integer() {0, 1, 2, 3, -1}
        End Select
        Dim rows1 As List(Of Object())
        Try
            rows1 = readrows1(file1)
        Catch ex As Exception
            Return invalid1
        End Try

        Dim db1 As New database1
        db1.insertdata1("Delete from temptr12")
        Dim fitid1 As Integer = New moneyimport1().getidcnt1() + 1
        Dim first1 As Integer = fitid1
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "insert into temptr12 (payee,date1,amount,credit1,accounts,fitid) values(@p0,@p1,@p2,@p3,@p4,@p5)"
            For Each r1 As Object() In rows1
                ' Header, total and blank rows are skipped: a row counts only when its date and
                ' amounts read.
                If r1.Length <= cols1.Max Then Continue For
                Dim d1 As Date, amt1 As Double, cr1 As Double
                If Not parsedate1(r1(cols1(0)), d1) Then Continue For
                If Not parseamount1(r1(cols1(2)), amt1) Or Not parseamount1(r1(cols1(3)), cr1) Then Continue For
                Dim payee1 As String = Convert.ToString(r1(cols1(1))).Trim
                If payee1 = "" Then Continue For
                If cols1(4) >= 0 Then
                    ' As in icici1.insert1, a mark containing DR is money out; anything else is money in.
                    If Convert.ToString(r1(cols1(4))).ToUpper.Contains("DR") Then cr1 = 0 Else amt1 = 0
                End If
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@p0", payee1)
                cmd1.Parameters.AddWithValue("@p1", d1)
                cmd1.Parameters.AddWithValue("@p2", amt1)
                cmd1.Parameters.AddWithValue("@p3", cr1)
                cmd1.Parameters.AddWithValue("@p4", account1)
                cmd1.Parameters.AddWithValue("@p5", fitid1.ToString)
                cmd1.ExecuteNonQuery()
                fitid1 += 1
            Next
        End Using
        If fitid1 = first1 Then Return invalid1
        Return ofxmall1.finishimport1(account1)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim msg1 As String = import1(TextBox1.Text, ComboBox1.Text)
        Me.Cursor = Cursors.Default
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
