''' <summary>
''' Stocks > Net Present Value (and shares1's "What if I sell all my stocks today"). Every lot still
''' held (no sale date) at its present value from spv1: what it is worth today, what it cost with the
''' buy commission, and the gain if it were sold today. The totals are in Label1.
''' </summary>
Public Class pv12
    Public tpv1, tbuy1, tgain1 As Double

    Private Sub pv12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadpv12()
    End Sub

    Public Sub loadpv12()
        Dim sp1 As New spv1
        sp1.loadtbl1()
        Dim t1 As DataTable = sp1.gettable1("Select securities1.sec1, securities1.qty, securities1.buy1, securities1.bcom1, sec1.pv1 from securities1 left join sec1 on securities1.sec1=sec1.sec1 where securities1.saledate1 is null or securities1.saledate1='' order by securities1.sec1")
        Dim g1 As New DataTable()
        g1.Columns.Add("Stock", GetType(String))
        g1.Columns.Add("Quantity", GetType(Double))
        g1.Columns.Add("Buy Price", GetType(Double))
        g1.Columns.Add("Present Value", GetType(Double))
        g1.Columns.Add("Net Buy Price", GetType(Double))
        g1.Columns.Add("Net Present Value", GetType(Double))
        g1.Columns.Add("Gain", GetType(Double))
        tpv1 = 0
        tbuy1 = 0
        For Each r1 As DataRow In t1.Rows
            Dim qty1 As Double = spv1.num1(r1(1))
            ' The buy price includes the buy commission per share; a stock with no present value counts as 0.
            Dim buy1 As Double = spv1.num1(r1(2)) + spv1.num1(r1(3))
            Dim pv As Double = spv1.num1(r1(4))
            g1.Rows.Add(r1(0).ToString(), qty1, buy1, pv, buy1 * qty1, pv * qty1, pv * qty1 - buy1 * qty1)
            tpv1 = tpv1 + pv * qty1
            tbuy1 = tbuy1 + buy1 * qty1
        Next
        tgain1 = tpv1 - tbuy1
        DataGridView1.DataSource = g1
        Label1.Text = "If you sell all your stocks today: present value " & Format(tpv1, "0.00") & ", bought for " & Format(tbuy1, "0.00") & ", gain " & Format(tgain1, "0.00") & "."
    End Sub
End Class
