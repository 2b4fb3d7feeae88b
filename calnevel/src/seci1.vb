Imports System.IO
''' <summary>
''' Stocks > Import stock data (manual import). For stocks that no Bhavcopy covers (NYSE, NASDAQ or
''' any other): the user writes or saves a CSV file, one stock a line as code, name, price, picks the
''' exchange, and the prices are kept in stockdata1 like the Bhavcopy's, setting present values.
''' </summary>
Public Class seci1

    Private Sub seci1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        Dim sp1 As New spv1
        For Each r1 As DataRow In sp1.gettable1("Select name1 from exchange1").Rows
            ComboBox1.Items.Add(r1(0).ToString())
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(import1(TextBox1.Text, ComboBox1.Text), MsgBoxStyle.Information, "Information")
    End Sub

    ''' <summary>
    ''' Imports the file's prices for exchange1 and returns the message for the user. Nothing is stored
    ''' unless every line has three fields and a numeric price.
    ''' </summary>
    Public Function import1(ByVal file1 As String, ByVal exchange1 As String) As String
        If exchange1.Trim() = "" Then Return "Please select an exchange."
        If file1 = "" OrElse Not File.Exists(file1) Then Return "Please select a file."
        Dim rows1 As New List(Of Object())
        Dim lines1() As String = File.ReadAllLines(file1)
        For n As Integer = 0 To lines1.Length - 1
            If lines1(n).Trim() = "" Then Continue For
            Dim f1() As String = lines1(n).Split(","c)
            If f1.Length <> 3 Then
                Return "Line " & (n + 1) & " must hold code, name and price separated by commas. Nothing was imported."
            End If
            If Not IsNumeric(f1(2).Trim()) Then
                Return "The price of " & f1(0).Trim() & " on line " & (n + 1) & " is not a number. Nothing was imported."
            End If
            rows1.Add(New Object() {f1(0).Trim(), f1(1).Trim(), CDbl(f1(2).Trim())})
        Next
        If rows1.Count = 0 Then Return "The file holds no stock data."
        Dim sp1 As New spv1
        sp1.saveprices1(exchange1.Trim(), rows1, False)
        Return rows1.Count & " stock prices imported for " & exchange1.Trim() & "."
    End Function
End Class
