''' <summary>
''' On load, runs loadtbl1 on a new spv1 object, then passes DataGridView1 and an SQL query joining
''' sec1 with securities1 to database1.loaddgview1, so that each stock's quantity, present value,
''' buy price including commission, and gain are listed.
''' </summary>
Public Class sharesnetgla1

    Private Sub sharesnetgla1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql1 As String
        Dim db1 As database1

        Dim sp1 As New calnevel.spv1()

        ' loadtbl1 returns before the query is built and handed to loaddgview1, because both calls
        ' run in sequence in this handler.
        sp1.loadtbl1()

        sql1 = "Select sec1.sec1 as [Stock], sec1.qty as [Quantity],sec1.pv1 as {Present Value],sec1.pv1 * sec1.qty aa [Net Present Value],securities1.buy1+securities1.bcom1 as [Buy Price],(securities1.buy1+securities1.bcom1)*sec1.qty as [Net Buy Price] from sec1 join securities1 where sec1.sec1=securities1.sec1"
        ' Gain = (pv1 - (buy1 + bcom1)) * qty. For example, pv1 10, buy1 8, bcom1 0.5 and qty 100
        ' give 1000 - 850 = 150. The inner join drops stocks missing from either table.
        sql1 = "SELECT        sec1.sec1 AS Stock, sec1.qty AS Quantity, sec1.pv1 AS [Present Value], sec1.pv1 * sec1.qty AS [Net Present Value], securities1.buy1 + securities1.bcom1 AS [Buy Price], (securities1.buy1 + securities1.bcom1) * sec1.qty AS [Net Buy Price], sec1.pv1 * sec1.qty - (securities1.buy1 + securities1.bcom1) * sec1.qty AS Gain FROM sec1 INNER JOIN securities1 ON sec1.sec1 = securities1.sec1"
        db1 = New database1
        db1.loaddgview1(DataGridView1, sql1)

    End Sub
End Class
