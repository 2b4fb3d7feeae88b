''' <summary>
''' Checks the data layer the rest of the program builds on, starting each test from an empty
''' database via TestDb.Fresh. One test runs raw SQL through database1 and counts accounts before
''' and after. Another saves a row through the tr1 table adapter and reads it back through a second
''' DataSet1. A third stores dates as month-first text and checks that dashboard1 and calcallbal1
''' both select by calendar date.
''' </summary>
Public Class FoundationTests

    <Fact>
    Public Sub Class1RunsStatementsAndCountsAccounts()
        TestDb.Fresh()
        Dim c As New calnevel.database1
        ' A fresh database has no rows in tbalances1, so the count starts at zero and the single
        ' insert below raises it to one.
        Assert.Equal(0, c.checkaccounts())
        c.insertdata1("insert into tbalances1(name1,balance,date1) values('Cash','100','1/1/2024')")
        Assert.Equal(1, c.checkaccounts())
    End Sub

    <Fact>
    Public Sub AdapterSavesGridRowsAndReadsThemBack()
        TestDb.Fresh()
        Dim ds As New calnevel.DataSet1
        Dim a As New calnevel.DataSet1TableAdapters.tr1TableAdapter
        a.Fill(ds.tr1)
        Dim row As DataRow = ds.tr1.NewRow()
        row("payee") = "Grocer"
        row("date") = New Date(2024, 3, 5)
        row("amount") = 12.5
        ds.tr1.Rows.Add(row)
        a.Update(ds.tr1)

        Dim again As New calnevel.DataSet1
        a.Fill(again.tr1)
        Assert.Equal(1, again.tr1.Rows.Count)
        Assert.Equal("Grocer", again.tr1.Rows(0)("payee"))
        Assert.Equal(New Date(2024, 3, 5), again.tr1.Rows(0)("date"))
        ' The id was never set on the new row; a positive value after refilling shows that Update
        ' wrote the row and the database assigned its key.
        Assert.True(CInt(again.tr1.Rows(0)("id")) > 0)
    End Sub

    <Fact>
    Public Sub DatesWrittenAsTextCompareAsDatesBothWays()
        TestDb.Fresh()
        Dim c As New calnevel.database1
        ' 10/2 sorts before 9/30 as text; as dates it is later.
        c.insertdata1("insert into tr1(payee,accounts1,date,amount,credit1) values('a','Cash','9/30/2024','5','0')")
        c.insertdata1("insert into tr1(payee,accounts1,date,amount,credit1) values('b','Cash','10/2/2024','7','0')")
        c.insertdata1("insert into tr1(payee,accounts1,date,amount,credit1) values('c','Cash','1/15/2025','11','0')")

        ' A DateTime parameter (dashboard1).
        Dim d As New calnevel.dashboard1
        d.calc1(New Date(2024, 9, 1), New Date(2024, 12, 31))
        ' Only 9/30/2024 (5) and 10/2/2024 (7) fall between 1 Sep and 31 Dec 2024, so 5 + 7 = 12;
        ' the 2025 row stays out.
        Assert.Equal(12.0, d.texpense1)

        ' A date written into the SQL text (calcallbal1).
        Dim b As New calnevel.calcallbal1
        b.acctid1 = "Cash"
        b.calc1(New Date(2024, 10, 1), New Date(2025, 1, 31))
        ' From 1 Oct 2024 to 31 Jan 2025 the rows are 10/2/2024 (7) and 1/15/2025 (11), so 7 + 11
        ' = 18, and 9/30/2024 is excluded.
        Assert.Equal(18.0, b.texpense1)
    End Sub
End Class
