Imports System.IO
Imports System.Reflection

''' <summary>
''' Stocks menu: three lots bought (500209 and TATA STEEL LTD held, 500325 sold) and a BSE Bhavcopy
''' that prices them. Figures worked by hand in each test.
''' </summary>
Public Class StocksTests

    Private Const Bse As String = "SC_CODE,SC_NAME,SC_GROUP,SC_TYPE,OPEN,HIGH,LOW,CLOSE,LAST,PREVCLOSE,NO_TRADES,NO_OF_SHRS,NET_TURNOV,TDCLOINDI" & vbCrLf &
        "500209,INFOSYS LTD.   ,A ,Q,1500.00,1520.00,1495.00,1510.25,1510.00,1498.00,1000,20000,30000000.00," & vbCrLf &
        "500470,TATA STEEL LTD ,A ,Q,130.00,132.00,129.50,131.40,131.45,129.90,900,50000,6500000.00," & vbCrLf &
        "500325,RELIANCE INDUSTRIES LTD.,A ,Q,2940.00,2960.00,2930.00,2950.00,2951.00,2935.00,800,10000,29500000.00," & vbCrLf

    ''' <summary>
    ''' Inserts one lot by string concatenation. Passing Nothing for sale1, scom1 or saledate1
    ''' writes SQL NULL through If(x, "NULL"). buydate1 and saledate1 must arrive already quoted, as
    ''' in "'1/10/2024'". Sale values go in unquoted, so they are passed as numeric strings. Every
    ''' lot gets the comment 'BSE'.
    ''' </summary>
    Private Shared Sub lot(ByVal sec1 As String, ByVal buy1 As Double, ByVal bcom1 As Double, ByVal qty As Integer, ByVal buydate1 As String, ByVal sale1 As Object, ByVal scom1 As Object, ByVal saledate1 As Object)
        Dim c As New calnevel.database1
        c.insertdata1("insert into securities1(sec1,buy1,bcom1,sale1,scom1,buydate1,saledate1,qty,comments) values('" & sec1 & "'," & buy1 & "," & bcom1 & "," &
                      If(sale1, "NULL") & "," & If(scom1, "NULL") & "," & buydate1 & "," & If(saledate1, "NULL") & "," & qty & ",'BSE')")
    End Sub

    ''' <summary>The user's three lots: 10 x 500209 at 1400 + 2, 100 x TATA STEEL LTD at 120 + 0.5, 5 x 500325 at 2400 + 4 sold at 2600 - 5.</summary>
    Private Shared Sub threelots()
        ' Cost (1400 + 2) * 10 = 14020.
        lot("500209", 1400, 2, 10, "'1/10/2024'", Nothing, Nothing, Nothing)
        ' Stored by name rather than scrip code, so the Bhavcopy tests check matching on SC_NAME
        ' as well as SC_CODE. Cost (120 + 0.5) * 100 = 12050.
        lot("TATA STEEL LTD", 120, 0.5, 100, "'2/5/2024'", Nothing, Nothing, Nothing)
        ' The only sold lot, so every present-value view leaves it out. Proceeds are (2600 - 5) *
        ' 5 = 12975 and cost is (2400 + 4) * 5 = 12020.
        lot("500325", 2400, 4, 5, "'1/3/2024'", "2600", "5", "'3/15/2024'")
    End Sub

    ''' <summary>
    ''' Returns the full path so each call can be passed straight to an import1 method. An existing
    ''' file of the same name is overwritten.
    ''' </summary>
    Private Shared Function writefile(ByVal dir As String, ByVal name As String, ByVal text As String) As String
        Dim p As String = Path.Combine(dir, name)
        File.WriteAllText(p, text)
        Return p
    End Function

    Private Shared Function sql1(ByVal q As String) As DataTable
        ' A new spv1 is made per query. Counts come back as Int64, which is why the asserts
        ' compare with 2L and 3L, since Object.Equals fails across numeric types.
        Return New calnevel.spv1().gettable1(q)
    End Function

    ''' <summary>Runs one of shares1's grid handlers on a cell: CellClick (Delete, Split) or CellMouseClick (the dialogs).</summary>
    Private Shared Sub cell(ByVal f As calnevel.shares1, ByVal handler As String, ByVal col As Integer, ByVal row As Integer)
        ' The handlers are private, so they are reached by reflection with the grid as sender.
        ' CellClick gets plain cell args. Every other handler gets mouse args for one left-button
        ' click at offset 0,0.
        Dim e As Object = If(handler = "DataGridView1_CellClick", New DataGridViewCellEventArgs(col, row),
                             New DataGridViewCellMouseEventArgs(col, row, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        GetType(calnevel.shares1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f.DataGridView1, e})
    End Sub

    <Fact>
    Public Sub SharesScreenSavesBoughtLotsAndDeletesOne()
        ' Each test starts from the database TestDb.Fresh prepares. Tests that write files use the
        ' directory it returns.
        TestDb.Fresh()
        Dim f As New calnevel.shares1
        f.Show()
        ' Two rows are added to the bound DataSet as if typed into the grid, with dates as VB date
        ' literals. Nothing reaches the database until Button1 is clicked.
        For Each r As Object() In {New Object() {"500209", 1400.0, 2.0, 10, #1/10/2024#}, New Object() {"TATA STEEL LTD", 120.0, 0.5, 100, #2/5/2024#}}
            Dim row As DataRow = f.DataSet1.securities1.NewRow()
            row("sec1") = r(0) : row("buy1") = r(1) : row("bcom1") = r(2) : row("qty") = r(3) : row("buydate1") = r(4) : row("comments") = "BSE"
            f.DataSet1.securities1.Rows.Add(row)
        Next
        f.Button1.PerformClick()
        ' Both typed rows were written by the Update click.
        Assert.Equal(2L, sql1("select count(*) from securities1").Rows(0)(0))
        ' Column 11 of the grid holds the lot's total cost, buy price plus commission times
        ' quantity.
        Assert.Equal(14020.0, CDbl(f.DataGridView1.Rows(0).Cells(11).Value))      ' (1400 + 2) * 10

        ' The Delete button (column 10) of the first row.
        GetType(calnevel.shares1).GetMethod("DataGridView1_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f.DataGridView1, New DataGridViewCellEventArgs(10, 0)})
        ' Deleting row 0 (500209) leaves only the lot stored by name.
        Assert.Equal("TATA STEEL LTD", sql1("select sec1 from securities1").Rows(0)(0))
        ' The filter skips any row with no security, so only real lots are counted in the DataSet
        ' after the delete.
        Assert.Equal(1, f.DataSet1.securities1.Select("sec1 is not null").Length)
        f.Close()
    End Sub

    <Fact>
    Public Sub SharesScreenDeleteKeepsUnsavedEdits()
        TestDb.Fresh()
        threelots()
        Dim f As New calnevel.shares1
        f.Show()
        ' A typed Security not saved yet, then Delete on another row.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
        f.DataGridView1.BeginEdit(False)
        f.DataGridView1.EditingControl.Text = "INFY"
        f.DataGridView1.EndEdit()
        ' Delete on another row is refused while an edit is unsaved. The message box text is what
        ' WithModal returns.
        Assert.Equal({"Please click update to update your stocks before you delete."}, AccountsTests.WithModal(Sub() cell(f, "DataGridView1_CellClick", 10, 1), Sub(d) d.Close()))
        ' The refusal neither reverts the pending edit nor deletes anything; all three lots
        ' remain.
        Assert.Equal("INFY", f.DataGridView1.Rows(0).Cells(1).Value)
        Assert.Equal(3L, sql1("select count(*) from securities1").Rows(0)(0))
        ' A buy price set through the buy dialog (1450, commission 20 on 10 shares) is unsaved too.
        f.Button1.PerformClick()
        AccountsTests.WithModal(Sub() cell(f, "DataGridView1_CellMouseClick", 2, 0), Sub(d)
                                                                                       Dim b As calnevel.sharesbuy1 = CType(d, calnevel.sharesbuy1)
                                                                                       ' TextBox1 is the price, TextBox2 the commission and
                                                                                       ' TextBox3 the quantity.
                                                                                       b.TextBox1.Text = "1450" : b.TextBox2.Text = "20" : b.TextBox3.Text = "10"
                                                                                       b.Button1.PerformClick()
                                                                                   End Sub)
        Assert.Equal({"Please click update to update your stocks before you delete."}, AccountsTests.WithModal(Sub() cell(f, "DataGridView1_CellClick", 10, 1), Sub(d) d.Close()))
        ' The grid takes the dialog's price as entered; the commission is not added into column 2.
        Assert.Equal(1450.0, CDbl(f.DataGridView1.Rows(0).Cells(2).Value))
        Assert.Equal(3L, sql1("select count(*) from securities1").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuyDialogClosedWithoutUpdateChangesNothing()
        TestDb.Fresh()
        threelots()
        Dim f As New calnevel.shares1
        f.Show()
        ' Values typed, then the window closed (Alt+F4 or the window manager) rather than Update.
        AccountsTests.WithModal(Sub() cell(f, "DataGridView1_CellMouseClick", 2, 0), Sub(d)
                                                                                       Dim b As calnevel.sharesbuy1 = CType(d, calnevel.sharesbuy1)
                                                                                       ' Invalid input ("x", an empty quantity) is typed
                                                                                       ' but never submitted. Closing the window must
                                                                                       ' neither raise an error nor touch the grid.
                                                                                       b.TextBox1.Text = "1" : b.TextBox2.Text = "x" : b.TextBox3.Text = ""
                                                                                       b.Close()
                                                                                   End Sub)
        ' Row 0 keeps its stored buy price of 1400.
        Assert.Equal(1400.0, CDbl(f.DataGridView1.Rows(0).Cells(2).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub BhavcopySetsPresentValuesOfHeldStocks()
        Dim dir As String = TestDb.Fresh()
        threelots()
        Dim msg As String = New calnevel.bsenseimport1().import1(writefile(dir, "EQ050324.CSV", Bse))
        ' All three closing prices go into stockdata1. Only the two held lots are counted as
        ' priced, because 500325 has a sale.
        Assert.Equal("3 closing prices imported from the BSE Bhavcopy. 2 of your stocks now have a present value.", msg)
        ' Held stocks only (500325 was sold), matched by scrip code or by name.
        Dim t As DataTable = sql1("select sec1, qty, pv1 from sec1 order by sec1")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal({"500209", 10L, 1510.25}, t.Rows(0).ItemArray)
        ' Matched by name even though the file pads it with a trailing space.
        Assert.Equal({"TATA STEEL LTD", 100L, 131.4}, t.Rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub BhavcopyInWrongLayoutIsRefused()
        Dim dir As String = TestDb.Fresh()
        Dim f As New calnevel.bsenseimport1
        ' A header without the BSE or NSE column names is rejected before any row is read.
        Assert.Equal("The file is not a BSE or NSE Bhavcopy. Please select the Bhavcopy (.csv) file as downloaded from the exchange.",
                     f.import1(writefile(dir, "a.csv", "Code,Name,Price" & vbCrLf & "500209,INFOSYS,1510" & vbCrLf)))
        ' BSE header without a CLOSE column.
        Assert.Equal("The file is not a BSE or NSE Bhavcopy. Please select the Bhavcopy (.csv) file as downloaded from the exchange.",
                     f.import1(writefile(dir, "b.csv", "SC_CODE,SC_NAME,OPEN" & vbCrLf & "500209,INFOSYS,1500" & vbCrLf)))
        Assert.Equal("Line 3 of the file is not in the Bhavcopy layout.", f.import1(writefile(dir, "c.csv", Bse.Replace(",A ,Q,130.00,132.00,129.50,131.40,131.45,129.90,900,50000,6500000.00,", ""))))
        Assert.Equal(0L, sql1("select count(*) from stockdata1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub BhavcopyWithNonNumericPriceImportsNothing()
        Dim dir As String = TestDb.Fresh()
        threelots()
        ' Only TATA's CLOSE field is replaced, since LOW and LAST differ. The message names the
        ' scrip code and line. The two valid rows are discarded too, so an import is all or
        ' nothing.
        Dim msg As String = New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse.Replace(",131.40,", ",n.a.,")))
        Assert.Equal("The closing price of 500470 on line 3 is not a number. Nothing was imported.", msg)
        Assert.Equal(0L, sql1("select count(*) from stockdata1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub NseBhavcopyTakesEquitySeriesBySymbol()
        Dim dir As String = TestDb.Fresh()
        ' The NSE lot is stored by its symbol, which is what an NSE row is matched on.
        lot("INFY", 1400, 2, 10, "'1/10/2024'", Nothing, Nothing, Nothing)
        Dim nse As String = "SYMBOL,SERIES,OPEN,HIGH,LOW,CLOSE,LAST,PREVCLOSE,TOTTRDQTY,TOTTRDVAL,TIMESTAMP,TOTALTRADES,ISIN," & vbCrLf &
            "INFY,EQ,1500,1520,1495,1512.5,1512,1498,20000,30000000,05-MAR-2024,1000,INE009A01021," & vbCrLf &
            "INFY,N1,99,99,99,99.9,99,99,1,99,05-MAR-2024,1,INE009A07XXX," & vbCrLf
        ' The N1 row for the same symbol is skipped, so one price is counted and pv1 becomes the
        ' EQ close 1512.5 rather than 99.9.
        Assert.Equal("1 closing prices imported from the NSE Bhavcopy. 1 of your stocks now have a present value.",
                     New calnevel.bsenseimport1().import1(writefile(dir, "cm05MAR2024bhav.csv", nse)))
        Assert.Equal(1512.5, sql1("select pv1 from sec1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ManualImportPricesOtherExchangeAndReplacesSameCode()
        Dim dir As String = TestDb.Fresh()
        lot("MSFT", 300, 0.1, 4, "'1/10/2024'", Nothing, Nothing, Nothing)
        Dim f As New calnevel.seci1
        ' The manual file has no header: code, name and price per line, with the exchange passed
        ' separately.
        Assert.Equal("2 stock prices imported for NASDAQ.", f.import1(writefile(dir, "a.csv", "MSFT,Microsoft Corporation,410.5" & vbCrLf & "AAPL,Apple Inc.,170" & vbCrLf), "NASDAQ"))
        Assert.Equal("1 stock prices imported for NASDAQ.", f.import1(writefile(dir, "b.csv", "MSFT,Microsoft Corporation,415.2" & vbCrLf), "NASDAQ"))
        ' Re-importing MSFT replaced its earlier row instead of adding one, so stockdata1 holds
        ' MSFT and AAPL only, and MSFT's present value is the later 415.2.
        Assert.Equal(2L, sql1("select count(*) from stockdata1").Rows(0)(0))
        Assert.Equal(415.2, sql1("select pv1 from sec1").Rows(0)(0))
        Assert.Equal("The price of AAPL on line 1 is not a number. Nothing was imported.", f.import1(writefile(dir, "c.csv", "AAPL,Apple Inc.,-"), "NASDAQ"))
    End Sub

    <Fact>
    Public Sub TypedPresentValueBecomesLatestPrice()
        Dim dir As String = TestDb.Fresh()
        threelots()
        Call New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse))
        Dim f As New calnevel.pv1
        f.loadpv1()
        ' One row per held stock. Row 1 is TATA STEEL LTD and column 1 its present value.
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' Saving with nothing edited reports no change rather than rewriting values.
        Assert.Equal("No present value was changed.", f.save1())
        f.DataGridView1.Rows(1).Cells(1).Value = "abc"
        ' The bad value is named by stock and nothing is saved, so the later save still counts
        ' just one update.
        Assert.Equal("Present value of TATA STEEL LTD must be numeric.", f.save1())
        f.DataGridView1.Rows(1).Cells(1).Value = "140"
        Assert.Equal("1 present values updated.", f.save1())
        Assert.Equal(140.0, sql1("select pv1 from sec1 where sec1='TATA STEEL LTD'").Rows(0)(0))
        ' The untouched stock keeps its Bhavcopy price.
        Assert.Equal(1510.25, sql1("select pv1 from sec1 where sec1='500209'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub NetPresentValueOfHeldLots()
        Dim dir As String = TestDb.Fresh()
        threelots()
        Call New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse))
        ' After a profile save the blank sale dates are '' rather than NULL; the lots are still held.
        Call New calnevel.sharesclass1().checkshares1()
        Dim f As New calnevel.pv12
        f.loadpv12()
        ' 1510.25 * 10 + 131.40 * 100 = 15102.50 + 13140 = 28242.50; cost (1400 + 2) * 10 + (120 + 0.5) * 100 = 26070.
        Assert.Equal(28242.5, f.tpv1, 6)
        Assert.Equal(26070.0, f.tbuy1, 6)
        ' 28242.5 - 26070 = 2172.5.
        Assert.Equal(2172.5, f.tgain1, 6)
        Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        ' The label formats each total with two decimals.
        Assert.Equal("If you sell all your stocks today: present value 28242.50, bought for 26070.00, gain 2172.50.", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub CapitalGainOfSoldLotWithCommissions()
        TestDb.Fresh()
        threelots()
        Call New calnevel.sharesclass1().checkshares1()
        Dim f As New calnevel.sharesall1
        f.loadgain1()
        ' (2600 - 5) * 5 - (2400 + 4) * 5 = 12975 - 12020 = 955; the held lots have no sale date.
        Dim t As DataTable = CType(f.DataGridView1.DataSource, DataTable)
        ' The two held lots, with no sale date, are left out, so only 500325 is listed.
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("500325", t.Rows(0)("Stock"))
        Assert.Equal(955.0, f.tgain1, 6)
        ' The same total formatted with two decimals.
        Assert.Equal("Total capital gain: 955.00", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub SearchByCodeFindsStock()
        Dim dir As String = TestDb.Fresh()
        Call New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse))
        Dim f As New calnevel.stockr1
        f.TextBox1.Text = "50047"
        ' The code search matches part of a code, so "50047" finds 500470. search1 returns the
        ' number of rows found.
        Assert.Equal(1, f.search1())
        ' The stored name is compared without the trailing space the Bhavcopy row carries.
        Assert.Equal("TATA STEEL LTD", CType(f.DataGridView1.DataSource, DataTable).Rows(0)("Name"))
        f.TextBox1.Text = "TATA"
        ' This form searches codes only, so a name fragment finds nothing.
        Assert.Equal(0, f.search1())
    End Sub

    <Fact>
    Public Sub SearchByNameFindsStock()
        Dim dir As String = TestDb.Fresh()
        Call New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse))
        Dim f As New calnevel.stockr2
        f.TextBox1.Text = "reliance"
        ' The name search ignores case.
        Assert.Equal(1, f.search1())
        Dim t As DataTable = CType(f.DataGridView1.DataSource, DataTable)
        ' Stocks imported from a BSE Bhavcopy are tagged with exchange BSE. The present value is
        ' the CLOSE price.
        Assert.Equal({"500325", "RELIANCE INDUSTRIES LTD.", "BSE", 2950.0}, {t.Rows(0)("Code"), t.Rows(0)("Name"), t.Rows(0)("Exchange"), t.Rows(0)("Present Value")})
    End Sub

    <Fact>
    Public Sub NetGainAndLossAnalysisJoinsPresentValues()
        Dim dir As String = TestDb.Fresh()
        lot("500209", 1400, 2, 10, "'1/10/2024'", Nothing, Nothing, Nothing)
        Call New calnevel.bsenseimport1().import1(writefile(dir, "EQ.CSV", Bse))
        Dim f As New calnevel.sharesnetgla1
        ' Show is enough to fill the grid; no separate load call is made.
        f.Show()
        Dim r As DataRow = CType(f.DataGridView1.DataSource, DataTable).Rows(0)
        ' (1510.25 - (1400 + 2)) * 10 = 1082.5
        Assert.Equal(15102.5, CDbl(r("Net Present Value")), 6)
        Assert.Equal(1082.5, CDbl(r("Gain")), 6)
        f.Close()
    End Sub

    <Fact>
    Public Sub SharesBlanksSurviveTheProfileSaveRoundTrip()
        TestDb.Fresh()
        lot("500209", 1400, 2, 10, "'1/10/2024'", Nothing, Nothing, Nothing)
        Dim sc As New calnevel.sharesclass1
        sc.checkshares1()
        ' What the profile copy reads back (profilesall11.loadsh1 converts every column).
        Dim r As DataRow = sql1("select sale1, saledate1 from securities1").Rows(0)
        ' After checkshares1 the blank sale fields must convert to 0.0 and 1 January 1900, as the
        ' profile copy converts every column.
        Assert.Equal(0.0, Convert.ToDouble(r(0)))
        Assert.Equal(New Date(1900, 1, 1), Convert.ToDateTime(r(1)))
        ' loadsec1 turns those blanks back into NULL, so the lot again counts as held, and leaves
        ' buy1 unchanged.
        sc.loadsec1()
        r = sql1("select sale1, saledate1, buy1 from securities1").Rows(0)
        Assert.True(IsDBNull(r(0)) AndAlso IsDBNull(r(1)))
        Assert.Equal(1400.0, r(2))
    End Sub
End Class
