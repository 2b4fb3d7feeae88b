Imports System.Data.SqlServerCe
Imports System.Reflection
Imports calnevel

''' <summary>
''' Accounts and transactions (issue 4): each screen is shown under Xvfb and driven through its own
''' buttons and grid events; message boxes and dialogs are answered by a timer while they are open.
''' </summary>
Public Class AccountsTests

    ' Runs act; every modal window that opens meanwhile (message box or dialog) is handed to onModal,
    ' which answers it. Returns the texts of the windows answered.
    Private Shared Function WithModal(ByVal act As Action, ByVal onModal As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim busy As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If busy Then Return
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       busy = True
                                       Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(fi IsNot Nothing, CStr(fi.GetValue(f)), f.Name))
                                       onModal(f)
                                       busy = False
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ' Answers every message box with the button captioned text (OK when it has none).
    Private Shared Function Answer(ByVal text As String, ByVal act As Action) As List(Of String)
        Return WithModal(act, Sub(f) Click(f, text))
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal text As String)
        Dim buttons = AllControls(f).OfType(Of Button)().ToList()
        Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = text), buttons.FirstOrDefault())
        If b IsNot Nothing Then b.PerformClick() Else f.Close()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using con As New SqlCeConnection With {.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString}
            con.Open()
            Dim r As SqlCeDataReader = New SqlCeCommand With {.Connection = con, .CommandText = sql}.ExecuteReader()
            r.Read()
            Dim v As Object = r.GetValue(0)
            r.Close()
            Return v
        End Using
    End Function

    Private Shared Sub Run(ByVal sql As String)
        Dim c As New Class1
        c.insertdata1(sql)
    End Sub

    Private Shared Sub AddAccount(ByVal name As String, ByVal balance As Double, ByVal asOf As Date, Optional ByVal type1 As String = "Savings")
        Using con As New SqlCeConnection With {.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString}
            con.Open()
            Dim cmd As New SqlCeCommand With {.Connection = con, .CommandText = "insert into tbalances1(name1,acctid,type1,balance,date1,userid,password,bank1,state1,supported1) values(@p0,'1',@p1,@p2,@p3,'na','na','Other','na','No')"}
            cmd.Parameters.AddWithValue("@p0", name)
            cmd.Parameters.AddWithValue("@p1", type1)
            cmd.Parameters.AddWithValue("@p2", balance)
            cmd.Parameters.AddWithValue("@p3", asOf)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub AddTr(ByVal payee As String, ByVal account As String, ByVal d As Date, ByVal amount As Double, Optional ByVal credit As Double = 0, Optional ByVal category As String = "Misc")
        Using con As New SqlCeConnection With {.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString}
            con.Open()
            Dim cmd As New SqlCeCommand With {.Connection = con, .CommandText = "insert into tr1(payee,accounts1,date,amount,credit1,category) values(@p0,@p1,@p2,@p3,@p4,@p5)"}
            cmd.Parameters.AddWithValue("@p0", payee)
            cmd.Parameters.AddWithValue("@p1", account)
            cmd.Parameters.AddWithValue("@p2", d)
            cmd.Parameters.AddWithValue("@p3", amount)
            cmd.Parameters.AddWithValue("@p4", credit)
            cmd.Parameters.AddWithValue("@p5", category)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' The main window the menus belong to (the program's default instance, which the screens use too).
    Private Shared Function Main() As MDIParent1
        Dim m As MDIParent1 = calnevel.My.MyProject.Forms.MDIParent1
        If Not m.IsHandleCreated Then m.Handle.ToString()
        Return m
    End Function

    Private Shared Function Opened(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Calls one of the form's own event handlers, as the grid would.
    Private Shared Sub Fire(ByVal f As Form, ByVal handler As String, ByVal sender As Object, ByVal e As EventArgs)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {sender, e})
    End Sub

    ' Mono's grid cannot take a typed new row when bound to a DataSet, so rows "typed" into a grid are
    ' put in its table before the screen loads (Load then adds the saved rows to them).
    Private Shared Sub Typed(ByVal adapter As Object, ByVal t As DataTable, ByVal ParamArray pairs() As Object)
        adapter.ClearBeforeFill = False
        Dim r As DataRow = t.NewRow()
        For i As Integer = 0 To pairs.Length - 1 Step 2
            r(CStr(pairs(i))) = pairs(i + 1)
        Next
        t.Rows.Add(r)
    End Sub

    Private Shared Sub ShowTyped(ByVal f As Form, ByVal adapter As Object)
        f.Show()
        adapter.ClearBeforeFill = True
    End Sub

    ' Clicks a menu command of the main window (its own handler, as a click on the menu runs it).
    Private Shared Sub Menu(ByVal handler As String)
        Fire(Main(), handler, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Public Sub New()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        TestDb.Fresh()
    End Sub

    ' ---- Accounts ----

    <Fact>
    Public Sub AddAccountsSavesTwoAccountsWithTheGridRules()
        Dim f As New accounts1
        f.Show()
        f.TextBox1.Text = "Salary" : f.TextBox3.Text = "1000" : f.ComboBox1.SelectedItem = "Savings"
        f.Button1.PerformClick()
        f.TextBox1.Text = "Visa" : f.TextBox3.Text = "250" : f.ComboBox1.SelectedItem = "Credit Card" : f.ComboBox2.SelectedItem = "Chase"
        f.Button1.PerformClick()
        Assert.Equal(2L, Scalar("select count(*) from tbalances1"))
        Assert.Equal(-250.0, Scalar("select balance from tbalances1 where name1='Visa'"))
        Assert.Equal("Yes", Scalar("select supported1 from tbalances1 where name1='Visa'"))
        Assert.Equal(2, f.ListBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub AddAccountsRefusesAnEmptyNameOrATextBalance()
        Dim f As New accounts1
        f.Show()
        f.TextBox1.Text = "  " : f.TextBox3.Text = "10"
        Dim m1 = Answer("OK", Sub() f.Button1.PerformClick())
        f.TextBox1.Text = "Cash" : f.TextBox3.Text = "ten"
        Dim m2 = Answer("OK", Sub() f.Button1.PerformClick())
        Assert.Contains("account name", m1.Single())
        Assert.Contains("numeric", m2.Single())
        Assert.Equal(0L, Scalar("select count(*) from tbalances1"))
    End Sub

    <Fact>
    Public Sub AnAddedAccountCanBePickedAtOnceInOpenTransactionEntry()
        Dim t As New temptr1
        t.Show()
        Dim f As New accounts1
        f.Show()
        f.TextBox1.Text = "Wallet"
        f.Button1.PerformClick()
        Assert.Equal("Wallet", t.DataSet1.tbalances11.Rows(0)("name1"))
    End Sub

    <Fact>
    Public Sub ViewOrEditAccountsAddsTwoAndDeletesOne()
        Dim f As New ball1
        For Each n In {"Cash", "Bank"}
            Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", n, "acctid", "12", "type1", "Savings", "bank1", "Other", "state1", "NY")
        Next
        ShowTyped(f, f.Tbalances1TableAdapter)
        Answer("OK", Sub() f.Button1.PerformClick())
        Assert.Equal(2L, Scalar("select count(*) from tbalances1 where userid='na' and supported1='No' and balance=0 and date1 is not null"))
        Dim row = (From g As DataGridViewRow In f.DataGridView1.Rows Where CStr(g.Cells(0).Value) = "Cash").Single().Index
        Dim m = Answer("Yes", Sub() Fire(f, "DataGridView1_CellClick", f.DataGridView1, New DataGridViewCellEventArgs(9, row)))
        Assert.Single(m)
        Assert.Equal("Bank", Scalar("select group_concat(name1) from tbalances1"))
    End Sub

    <Fact>
    Public Sub ViewOrEditAccountsRefusesAnEmptyName()
        Dim f As New ball1
        Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", "", "acctid", "12", "type1", "Savings", "balance", 100, "bank1", "Other", "state1", "NY")
        ShowTyped(f, f.Tbalances1TableAdapter)
        Dim m = Answer("OK", Sub() f.Button1.PerformClick())
        Assert.Contains("Row 1 Column 1", String.Join("|", m))
        Assert.Equal(0L, Scalar("select count(*) from tbalances1"))
    End Sub

    <Fact>
    Public Sub CreditCardBalanceStaysNegativeOnEveryUpdate()
        Dim f As New ball1
        Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", "Visa", "acctid", "12", "type1", "Credit Card", "balance", 500, "bank1", "Other", "state1", "NY")
        ShowTyped(f, f.Tbalances1TableAdapter)
        Answer("OK", Sub() f.Button1.PerformClick())
        Answer("OK", Sub() f.Button1.PerformClick())
        Assert.Equal(-500.0, Scalar("select balance from tbalances1"))
    End Sub

    <Fact>
    Public Sub RefreshAddsLaterTransactionsToTheBalanceOnce()
        AddAccount("Cash", 1000, Now.Date.AddDays(-3))
        AddTr("Old", "Cash", Now.Date.AddDays(-3), 40)
        AddTr("Grocer", "Cash", Now.Date.AddDays(-1), 100)
        AddTr("Salary", "Cash", Now.Date, 0, 50)
        AddTr("Other account", "Bank", Now.Date, 7)
        Dim f As New ball1
        f.Show()
        f.Button2.PerformClick()
        f.Button2.PerformClick()
        Assert.Equal(950.0, Scalar("select balance from tbalances1 where name1='Cash'"))
        Assert.Equal(950.0, CDbl(f.DataGridView1.Rows(0).Cells(3).Value))
    End Sub

    <Fact>
    Public Sub SetupWizardStartsFromAutomaticImportAndGoesOnToManualImport()
        ' Automatic import with no accounts opens the wizard's first page (w1 is ball12).
        Dim m = Answer("OK", Sub()
                                 Dim a As New automatic1
                                 a.Show()
                                 Application.DoEvents()
                             End Sub)
        Assert.Contains("adding accounts", m.Single())
        Assert.Same(Main(), calnevel.My.MyProject.Forms.ball12.MdiParent)
        ' Next saves the account; one that can't be imported automatically leads on to manual import (w12).
        Dim w As New ball12
        Typed(w.Tbalances1TableAdapter, w.DataSet1.tbalances1, "name1", "Cash", "acctid", "12", "type1", "Savings", "bank1", "Other", "state1", "NY")
        ShowTyped(w, w.Tbalances1TableAdapter)
        w.Button1.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from tbalances1"))
        Assert.Same(Main(), calnevel.My.MyProject.Forms.importall1.MdiParent)
        Assert.True(w.IsDisposed)
    End Sub
End Class
