Imports System.IO
''' <summary>
''' Stocks > Import BSE and NSE Bhavcopy (and shares1's "Import BSE or NSE data"). Reads an exchange's
''' daily Bhavcopy (the CSV of closing prices), keeps every price in stockdata1 for the stock searches,
''' and spv1 then sets the present value of each stock whose Security is the scrip code, symbol or name.
''' </summary>
Public Class bsenseimport1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cursor = Cursors.WaitCursor
        Dim msg1 As String = import1(TextBox1.Text)
        Cursor = Cursors.Default
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
    End Sub

    ''' <summary>
    ''' Imports one Bhavcopy and returns the message for the user. A BSE file starts with SC_CODE (code
    ''' SC_CODE, name SC_NAME), an NSE file with SYMBOL (no name column, so the symbol is the name too;
    ''' equity series EQ and BE only); the price is CLOSE. Nothing is stored unless every price is a number.
    ''' </summary>
    Public Function import1(ByVal file1 As String) As String
        If file1 = "" OrElse Not File.Exists(file1) Then Return "Please select a Bhavcopy file."
        Dim wrong1 As String = "The file is not a BSE or NSE Bhavcopy. Please select the Bhavcopy (.csv) file as downloaded from the exchange."
        Dim lines1() As String = File.ReadAllLines(file1)
        If lines1.Length = 0 Then Return wrong1
        Dim h1 As List(Of String) = fields1(lines1(0).ToUpper())
        Dim exchange1 As String
        Dim iname As Integer
        Dim iseries As Integer = -1
        If h1(0) = "SC_CODE" Then
            exchange1 = "BSE"
            iname = h1.IndexOf("SC_NAME")
        ElseIf h1(0) = "SYMBOL" Then
            exchange1 = "NSE"
            iname = 0
            iseries = h1.IndexOf("SERIES")
            If iseries < 0 Then Return wrong1
        Else
            Return wrong1
        End If
        Dim iclose As Integer = h1.IndexOf("CLOSE")
        If iname < 0 Or iclose < 0 Then Return wrong1

        Dim rows1 As New List(Of Object())
        For n As Integer = 1 To lines1.Length - 1
            If lines1(n).Trim() = "" Then Continue For
            Dim f1 As List(Of String) = fields1(lines1(n))
            If f1.Count <= Math.Max(Math.Max(iname, iclose), iseries) Then
                Return "Line " & (n + 1) & " of the file is not in the Bhavcopy layout."
            End If
            If iseries >= 0 AndAlso f1(iseries) <> "EQ" AndAlso f1(iseries) <> "BE" Then Continue For
            If Not IsNumeric(f1(iclose)) Then
                Return "The closing price of " & f1(0) & " on line " & (n + 1) & " is not a number. Nothing was imported."
            End If
            rows1.Add(New Object() {f1(0), f1(iname), CDbl(f1(iclose))})
        Next
        If rows1.Count = 0 Then Return "The Bhavcopy holds no closing prices."

        Dim sp1 As New spv1
        sp1.saveprices1(exchange1, rows1, True)
        Dim held1 As DataTable = sp1.gettable1("Select count(*) from sec1 where pv1 is not null")
        Return rows1.Count & " closing prices imported from the " & exchange1 & " Bhavcopy. " & held1.Rows(0)(0).ToString() & " of your stocks now have a present value."
    End Function

    Private Function fields1(ByVal line1 As String) As List(Of String)
        Dim f1 As New List(Of String)
        For Each s1 As String In line1.Split(","c)
            f1.Add(s1.Trim().Trim(""""c).Trim())
        Next
        Return f1
    End Function
End Class
