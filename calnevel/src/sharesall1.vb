''' <summary>
''' Stocks > View Capital Gain (and shares1's "Show Capital Gain"). Every lot sold (it has a sale date):
''' the net sale (sale price less sale commission, times quantity) less the net buy (buy price plus buy
''' commission, times quantity). The commissions are per share, as shares1 stores them. Total in Label1.
''' </summary>
Public Class sharesall1
    Public tgain1 As Double

    Private Sub sharesall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadgain1()
    End Sub

    Public Sub loadgain1()
        Dim sp1 As New spv1
        Dim t1 As DataTable = sp1.gettable1("Select sec1, qty, buy1, bcom1, sale1, scom1, buydate1, saledate1 from securities1 where saledate1 is not null and saledate1<>'' order by saledate1")
        Dim g1 As New DataTable()
        g1.Columns.Add("Stock", GetType(String))
        g1.Columns.Add("Quantity", GetType(Double))
        g1.Columns.Add("Buy Date", GetType(String))
        g1.Columns.Add("Sale Date", GetType(String))
        g1.Columns.Add("Net Buy Price", GetType(Double))
        g1.Columns.Add("Net Sale Price", GetType(Double))
        g1.Columns.Add("Capital Gain", GetType(Double))
        tgain1 = 0
        For Each r1 As DataRow In t1.Rows
            Dim qty1 As Double = spv1.num1(r1(1))
            Dim buy1 As Double = (spv1.num1(r1(2)) + spv1.num1(r1(3))) * qty1
            Dim sale1 As Double = (spv1.num1(r1(4)) - spv1.num1(r1(5))) * qty1
            g1.Rows.Add(r1(0).ToString(), qty1, date1(r1(6)), date1(r1(7)), buy1, sale1, sale1 - buy1)
            tgain1 = tgain1 + sale1 - buy1
        Next
        DataGridView1.DataSource = g1
        Label1.Text = "Total capital gain: " & Format(tgain1, "0.00")
    End Sub

    Private Function date1(ByVal v As Object) As String
        If IsDBNull(v) Then Return ""
        Return Format(CDate(v), "MM/dd/yyyy")
    End Function
End Class
