Imports System.Data.SqlServerCe
Imports System.Reflection
Imports calnevel

''' <summary>
''' Accounts and transactions: each screen is shown under Xvfb and driven through its own
''' buttons and grid events; message boxes and dialogs are answered by a timer while they are open.
''' </summary>
Public Class AccountsTests

    ' Runs act; every modal window that opens meanwhile (message box or dialog) is handed to onModal,
    ' which answers it. Returns the texts of the windows answered.
    Friend Shared Function WithModal(ByVal act As Action, ByVal onModal As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        ' busy keeps a tick that arrives while onModal is still running from answering the same
        ' window a second time.
        Dim busy As Boolean = False
        ' A Tick-based timer runs on the UI thread, and an open modal window keeps pumping
        ' messages. So this handler runs while act is blocked inside ShowDialog or MsgBox, every
        ' 100 ms.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If busy Then Return
                               ' ToList copies the open forms first, since answering a window
                               ' closes it and would change Application.OpenForms while it is
                               ' being enumerated.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       busy = True
                                       ' Message-box forms keep their text in the non-public field
                                       ' msgbox_text, which is read by reflection. Any other modal
                                       ' form is recorded by its Name, which is why a test can
                                       ' expect "datetime1" in the list.
                                       Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(fi IsNot Nothing, CStr(fi.GetValue(f)), f.Name))
                                       onModal(f)
                                       busy = False
                                       ' Only one window is answered per tick. A window that opens
                                       ' next is picked up by a later tick.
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
        ' The texts are in the order the windows were answered, which is what tests rely on when
        ' they index m(0) and m(1).
        Return seen
    End Function

    ' Answers every message box with the button captioned text (OK when it has none).
    Private Shared Function Answer(ByVal text As String, ByVal act As Action) As List(Of String)
        Return WithModal(act, Sub(f) Click(f, text))
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal text As String)
        Dim buttons = AllControls(f).OfType(Of Button)().ToList()
        ' Ampersands are stripped so that a mnemonic caption such as "&Yes" still matches. With no
        ' match the first button is clicked, and a form with no buttons is closed.
        Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = text), buttons.FirstOrDefault())
        If b IsNot Nothing Then b.PerformClick() Else f.Close()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' The search is recursive and lists each control before its children, so buttons nested
        ' inside panels are found too.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using con As New SqlCeConnection With {.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString}
            con.Open()
            Dim r As SqlCeDataReader = New SqlCeCommand With {.Connection = con, .CommandText = sql}.ExecuteReader()
            ' The result of Read is not checked, so the query must return at least one row. Tests
            ' compare counts with Long values such as 2L.
            r.Read()
            Dim v As Object = r.GetValue(0)
            r.Close()
            Return v
        End Using
    End Function

    Private Shared Sub Run(ByVal sql As String)
        ' The statement goes through the program's own database1.insertdata1 rather than a test
        ' connection.
        Dim c As New database1
        c.insertdata1(sql)
    End Sub

    Private Shared Sub AddAccount(ByVal name As String, ByVal balance As Double, ByVal asOf As Date, Optional ByVal type1 As String = "Savings")
        Using con As New SqlCeConnection With {.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString}
            con.Open()
            ' Only the name, type, balance and as-of date vary. The other columns get the fixed
            ' values written here.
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
            ' credit defaults to 0, so a plain call makes an expense. Income is written as amount
            ' 0 with a credit, as in AddTr("Salary", "Cash", d, 0, 50).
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
        ' Reading Handle forces the window handle to be created, so the menu handlers that Fire
        ' invokes can run without the window being shown.
        If Not m.IsHandleCreated Then m.Handle.ToString()
        Return m
    End Function

    Private Shared Function Opened(Of T As Form)() As T
        ' DoEvents lets a form opened by the preceding call finish showing. Last picks the newest
        ' form of that type and throws when there is none.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Calls one of the form's own event handlers, as the grid would.
    Private Shared Sub Fire(ByVal f As Form, ByVal handler As String, ByVal sender As Object, ByVal e As EventArgs)
        ' The handler is found by name among non-public instance methods. A misspelt name makes
        ' GetMethod return Nothing, and the test fails on Invoke.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {sender, e})
    End Sub

    ' Mono's grid cannot take a typed new row when bound to a DataSet, so rows "typed" into a grid are
    ' put in its table before the screen loads (Load then adds the saved rows to them).
    Private Shared Sub Typed(ByVal adapter As Object, ByVal t As DataTable, ByVal ParamArray pairs() As Object)
        ' The adapter is typed As Object, so this is a late-bound call. With ClearBeforeFill
        ' False, the Fill in Load appends the saved rows instead of clearing away the typed ones.
        adapter.ClearBeforeFill = False
        Dim r As DataRow = t.NewRow()
        For i As Integer = 0 To pairs.Length - 1 Step 2
            ' pairs alternates column name and value: "name1", "Cash", "acctid", "12" sets two
            ' columns.
            r(CStr(pairs(i))) = pairs(i + 1)
        Next
        t.Rows.Add(r)
    End Sub

    Private Shared Sub ShowTyped(ByVal f As Form, ByVal adapter As Object)
        f.Show()
        ' It is restored after Show so that later fills on this form, such as after a save,
        ' replace the table as usual.
        adapter.ClearBeforeFill = True
    End Sub

    ' Clicks a menu command of the main window (its own handler, as a click on the menu runs it).
    Private Shared Sub Menu(ByVal handler As String)
        Fire(Main(), handler, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Public Sub New()
        ' The test framework makes a new instance for each Fact, so this runs before every test.
        ' It disposes any form a previous test left open and gives the test a fresh database.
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
        ' "Visa" was entered as a Credit Card with 250 and is expected back as -250, with
        ' supported1 "Yes" for the Chase bank.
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
        ' Each refused entry shows exactly one message (Single throws otherwise), and no account
        ' row is written.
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
        ' Adding an account must update the account table of the open temptr1 screen too; its
        ' first row is checked.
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
        ' Both typed rows had no balance. They are expected to be saved with balance 0, userid
        ' "na", supported1 "No" and a date.
        Assert.Equal(2L, Scalar("select count(*) from tbalances1 where userid='na' and supported1='No' and balance=0 and date1 is not null"))
        Dim row = (From g As DataGridViewRow In f.DataGridView1.Rows Where CStr(g.Cells(0).Value) = "Cash").Single().Index
        ' Column 9 is the delete cell. Answering "Yes" confirms, and only one message may appear.
        Dim m = Answer("Yes", Sub() Fire(f, "DataGridView1_CellClick", f.DataGridView1, New DataGridViewCellEventArgs(9, row)))
        Assert.Single(m)
        Assert.Equal("Bank", Scalar("select group_concat(name1) from tbalances1"))
    End Sub

    <Fact>
    Public Sub ViewOrEditAccountsSavesANewAndAnEditedAccountInOneUpdate()
        AddAccount("A0", 5, Now.Date)
        AddAccount("A1", 10, Now.Date)
        Dim f As New ball1
        Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", "A2", "acctid", "12", "type1", "Checking", "balance", 20, "bank1", "Other", "state1", "CA")
        ShowTyped(f, f.Tbalances1TableAdapter)
        Dim row = (From g As DataGridViewRow In f.DataGridView1.Rows Where CStr(g.Cells(0).Value) = "A1").Single()
        row.Cells(3).Value = 15
        ' An empty list means the save showed no message at all. A0 was neither typed nor edited
        ' and must keep 5.
        Assert.Empty(Answer("OK", Sub() f.Button1.PerformClick()))
        Assert.Equal("A0:5.0,A1:15.0,A2:20.0", Scalar("select group_concat(name1 || ':' || balance) from (select * from tbalances1 order by name1)"))
        Assert.True(f.Button3.Enabled)
    End Sub

    <Fact>
    Public Sub ViewOrEditAccountsRefusesAnEmptyName()
        Dim f As New ball1
        Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", "", "acctid", "12", "type1", "Savings", "balance", 100, "bank1", "Other", "state1", "NY")
        ShowTyped(f, f.Tbalances1TableAdapter)
        Dim m = Answer("OK", Sub() f.Button1.PerformClick())
        ' The messages are joined because the check needs only one of them to name the cell,
        ' numbered from 1: "Row 1 Column 1".
        Assert.Contains("Row 1 Column 1", String.Join("|", m))
        Assert.Equal(0L, Scalar("select count(*) from tbalances1"))
    End Sub

    <Fact>
    Public Sub CreditCardBalanceStaysNegativeOnEveryUpdate()
        Dim f As New ball1
        Typed(f.Tbalances1TableAdapter, f.DataSet1.tbalances1, "name1", "Visa", "acctid", "12", "type1", "Credit Card", "balance", 500, "bank1", "Other", "state1", "NY")
        ShowTyped(f, f.Tbalances1TableAdapter)
        Answer("OK", Sub() f.Button1.PerformClick())
        ' Saving twice must not flip the sign back: 500 typed for a Credit Card is -500 after both
        ' saves.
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
        ' Clicking Refresh twice is expected to give the same result. Only the 100 and the 50
        ' after the balance date count: 1000 - 100 + 50 = 950. The 40 on the balance date itself
        ' and the other account's 7 are left out.
        f.Button2.PerformClick()
        Assert.Equal(950.0, Scalar("select balance from tbalances1 where name1='Cash'"))
        Assert.Equal(950.0, CDbl(f.DataGridView1.Rows(0).Cells(3).Value))
    End Sub

    <Fact>
    Public Sub RefreshAddsACreditExactlyWhenThePeriodHasNoExpense()
        AddAccount("Cash", 100, Now.Date.AddDays(-2))
        AddTr("Salary", "Cash", Now.Date.AddDays(-1), 0, 50)
        ' The expense cell was left empty (as when cleared in View or Edit Transactions).
        Run("update tr1 set amount=null")
        Dim f As New ball1
        f.Show()
        f.Button2.PerformClick()
        ' With the amount NULL, the credit of the period must still be added: 100 + 50 = 150.
        Assert.Equal(150.0, Scalar("select balance from tbalances1"))
    End Sub

    <Fact>
    Public Sub RefreshAddsTheDayAfterABalanceStampedWithATimeOfDay()
        ' The automatic imports stamp the balance with the time they ran.
        AddAccount("Cash", 100, Now.Date.AddDays(-2).AddHours(15))
        AddTr("Grocer", "Cash", Now.Date.AddDays(-1), 30)
        Dim f As New ball1
        f.Show()
        f.Button2.PerformClick()
        ' The balance is dated two days ago at 15:00, and the expense of yesterday at midnight
        ' still counts: 100 - 30 = 70.
        Assert.Equal(70.0, Scalar("select balance from tbalances1"))
    End Sub

    <Fact>
    Public Sub SetupWizardStartsFromAutomaticImportAndGoesOnToManualImport()
        ' Automatic import with no accounts opens the wizard's first page (w1 is ball12).
        Dim m = Answer("OK", Sub()
                                 Dim a As New automatic1
                                 a.Show()
                                 Application.DoEvents()
                             End Sub)
        ' With no accounts, automatic1 shows one message mentioning adding accounts and opens the
        ' default ball12 instance under the main window.
        Assert.Contains("adding accounts", m.Single())
        Assert.Same(Main(), calnevel.My.MyProject.Forms.ball12.MdiParent)
        ' Next saves the account; one that can't be imported automatically leads on to manual import (w12).
        Dim w As New ball12
        Typed(w.Tbalances1TableAdapter, w.DataSet1.tbalances1, "name1", "Cash", "acctid", "12", "type1", "Savings", "bank1", "Other", "state1", "NY")
        ShowTyped(w, w.Tbalances1TableAdapter)
        ' Saving an account with bank "Other" is expected to close the wizard and open the default
        ' importall1 under the main window.
        w.Button1.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from tbalances1"))
        Assert.Same(Main(), calnevel.My.MyProject.Forms.importall1.MdiParent)
        Assert.True(w.IsDisposed)
    End Sub

    <Fact>
    Public Sub SetupWizardStaysOpenWithItsAccountsWhenTheSaveFails()
        Dim w As New ball12
        Typed(w.Tbalances1TableAdapter, w.DataSet1.tbalances1, "name1", "Cash", "acctid", "12", "type1", "Savings", "bank1", "Other", "state1", "NY")
        ShowTyped(w, w.Tbalances1TableAdapter)
        ' Meanwhile an account of the same name is added in Add Accounts.
        AddAccount("Cash", 5, Now.Date)
        ' The duplicate name makes the save fail. The test expects one error message, the wizard
        ' still open and the typed row still in its grid.
        Dim m = Answer("OK", Sub() w.Button1.PerformClick())
        Assert.Contains("Error connecting to database", m.Single())
        Assert.False(w.IsDisposed)
        Assert.Equal("Cash", w.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    ' ---- Transactions ----

    <Fact>
    Public Sub AddTransactionsForTwoAccountsShowInTheRegisterAndTheBalances()
        AddAccount("Cash", 1000, Now.Date.AddDays(-1))
        AddAccount("Card", 0, Now.Date.AddDays(-1))
        Dim f As New temptr1
        Typed(f.Temptr1TableAdapter, f.DataSet1.temptr1, "payee", "Grocer", "accounts", "Cash", "category", "Grocery", "amount", 12.5, "date1", Now.Date)
        Typed(f.Temptr1TableAdapter, f.DataSet1.temptr1, "payee", "Refund", "accounts", "Card", "category", "Shopping", "credit1", 20, "date1", Now.Date)
        ' The screen may show a message while it loads, so the Show is wrapped in Answer as well.
        Answer("OK", Sub() ShowTyped(f, f.Temptr1TableAdapter))
        Answer("OK", Sub() f.Button1.PerformClick())
        ' printf('%g') writes 12.5 and 0 without trailing zeros, and ordering by payee fixes the
        ' order of the two rows.
        Assert.Equal("Grocer|Cash|Grocery|12.5|0;Refund|Card|Shopping|0|20", Scalar("select group_concat(payee||'|'||accounts1||'|'||category||'|'||printf('%g',amount)||'|'||printf('%g',credit1), ';') from (select * from tr1 order by payee)"))
        Dim v As New transall1
        v.Show()
        Assert.Equal(2, v.DataGridView1.Rows.Count)
        Dim b As New ball1
        b.Show()
        b.Button2.PerformClick()
        ' Ordered by name descending, Cash is 1000 - 12.5 = 987.5 and Card is 0 + 20 = 20.
        Assert.Equal("987.5;20", Scalar("select group_concat(printf('%g',balance), ';') from (select balance from tbalances1 order by name1 desc)"))
    End Sub

    <Fact>
    Public Sub AddTransactionsThatCannotBeSavedStayOnTheScreenWithTheError()
        AddAccount("Cash", 1000, Now.Date.AddDays(-1))
        ' The database refuses the rows, as on a constraint error.
        Run("create trigger refuse1 before insert on temptr1 begin select raise(abort,'refused'); end")
        Dim f As New temptr1
        Typed(f.Temptr1TableAdapter, f.DataSet1.temptr1, "payee", "Grocer", "accounts", "Cash", "category", "Grocery", "amount", 12.5, "date1", Now.Date)
        Answer("OK", Sub() ShowTyped(f, f.Temptr1TableAdapter))
        Dim m = Answer("OK", Sub() f.Button1.PerformClick())
        Assert.Contains("Database error.", m.Single())
        Assert.False(f.IsDisposed)
        Assert.Equal("Grocer", f.DataGridView1.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub TransactionDateCannotBeInTheFuture()
        AddAccount("Cash", 0, Now.Date)
        Dim f As New temptr1
        Typed(f.Temptr1TableAdapter, f.DataSet1.temptr1, "accounts", "Cash", "amount", 1)
        Answer("OK", Sub() ShowTyped(f, f.Temptr1TableAdapter))
        ' Column 6 of row 0 is the date cell. A left click opens datetime1, where a date two days
        ' ahead is entered. The refusal follows as the second window, and the cell keeps today's
        ' date.
        Dim m = WithModal(Sub() Fire(f, "DataGridView1_CellMouseClick", f.DataGridView1, New DataGridViewCellMouseEventArgs(6, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))),
                          Sub(d)
                              If TypeOf d Is datetime1 Then CType(d, datetime1).DateTimePicker1.Value = Now.Date.AddDays(2)
                              Click(d, "OK")
                          End Sub)
        Assert.Equal("datetime1", m(0))
        Assert.Contains("Only Past", m(1))
        Assert.Equal(Now.Date, f.DataGridView1.Rows(0).Cells(6).Value)
    End Sub

    <Fact>
    Public Sub ViewOrEditSetsAccountAndCategoryThroughTheDialog()
        AddAccount("Cash", 0, Now.Date)
        AddAccount("Card", 0, Now.Date)
        AddTr("Grocer", "Cash", Now.Date, 9)
        Dim f As New transall1
        f.Show()
        ' A double-click on column 2 opens addcategory1 with its category combo disabled, where
        ' the account is set to Card. Column 3 then sets the category to Travel. After Close, the
        ' transaction and a Grocer-to-Travel row in rules1 are both expected.
        WithModal(Sub() Fire(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(2, 0)),
                  Sub(d)
                      Dim a = CType(d, addcategory1)
                      Assert.False(a.ComboBox1.Enabled)
                      a.ComboBox2.SelectedItem = "Card"
                      Click(d, "OK")
                  End Sub)
        WithModal(Sub() Fire(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(3, 0)),
                  Sub(d)
                      CType(d, addcategory1).ComboBox1.Text = "Travel"
                      Click(d, "OK")
                  End Sub)
        f.Close()
        Assert.Equal("Card|Travel", Scalar("select accounts1||'|'||category from tr1"))
        Assert.Equal("Grocer|Travel", Scalar("select payee||'|'||category from rules1"))
    End Sub

    ' Closing the date dialog without OK (its window's close box) leaves the date as it was.
    Private Shared Sub CloseDateDialog(ByVal f As Form, ByVal grid As DataGridView, ByVal column As Integer, ByVal ok As Boolean)
        WithModal(Sub() Fire(f, "DataGridView1_CellMouseClick", grid, New DataGridViewCellMouseEventArgs(column, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))),
                  Sub(d)
                      CType(d, datetime1).DateTimePicker1.Value = New Date(2024, 6, 1)
                      ' The date 2024-06-01 is set in both cases, so only the OK button decides
                      ' whether the cell changes.
                      If ok Then Click(d, "OK") Else d.Close()
                  End Sub)
    End Sub

    <Fact>
    Public Sub ViewOrEditDateDialogSetsTheDateOnlyOnOk()
        AddTr("Grocer", "Cash", New Date(2024, 3, 5), 9)
        Dim f As New transall1
        f.Show()
        CloseDateDialog(f, f.DataGridView1, 6, False)
        Assert.Equal(New Date(2024, 3, 5), f.DataGridView1.Rows(0).Cells(6).Value)
        CloseDateDialog(f, f.DataGridView1, 6, True)
        Assert.Equal(New Date(2024, 6, 1), f.DataGridView1.Rows(0).Cells(6).Value)
    End Sub

    <Fact>
    Public Sub ViewOrEditTellsWhenClosingCannotSaveTheEdits()
        AddTr("Grocer", "Cash", Now.Date, 9)
        Dim f As New transall1
        f.Show()
        f.DataGridView1.Rows(0).Cells(1).Value = "Baker"
        ' Meanwhile the transaction is deleted from its statement.
        Run("delete from tr1")
        ' Closing tries to save the edit of a row that no longer exists, and exactly one error
        ' message is expected.
        Dim m = Answer("OK", Sub() f.Close())
        Assert.Contains("error connecting to database", m.Single())
    End Sub

    <Fact>
    Public Sub ViewOrEditDeleteKeepsTheEditsOfOtherRows()
        AddTr("Grocer", "Cash", Now.Date, 9)
        AddTr("Rent", "Cash", Now.Date, 500)
        Dim f As New transall1
        f.Show()
        Dim rows = f.DataGridView1.Rows.Cast(Of DataGridViewRow)()
        rows.Single(Function(r) CStr(r.Cells(1).Value) = "Grocer").Cells(1).Value = "Baker"
        ' Column 12 is the delete cell of the Rent row. The unsaved edit of Grocer to Baker must
        ' survive the delete, both in tr1 and in the grid.
        Fire(f, "DataGridView1_CellClick", f.DataGridView1, New DataGridViewCellEventArgs(12, rows.Single(Function(r) CStr(r.Cells(1).Value) = "Rent").Index))
        Assert.Equal("Baker", Scalar("select group_concat(payee) from tr1"))
        Assert.Equal("Baker", f.DataGridView1.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub AttachmentCellOffersViewOrAttach()
        AddTr("Grocer", "Cash", Now.Date, 9)
        Dim f As New transall1
        f.Show()
        Dim captions As String = ""
        ' Column 5 is the attachment cell. frmmessage1 offers Attach and View, and View is chosen;
        ' with no file attached, the second window reports an invalid file.
        Dim m = WithModal(Sub() Fire(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(5, 0)),
                          Sub(d)
                              If TypeOf d Is frmmessage1 Then captions = d.Text & "|" & String.Join("|", AllControls(d).OfType(Of Button).Select(Function(b) b.Text).OrderBy(Function(x) x))
                              Click(d, If(TypeOf d Is frmmessage1, "View", "OK"))
                          End Sub)
        Assert.Equal("Attachment Link Options|Attach|View", captions)
        Assert.Contains("Invalid file", m(1))
    End Sub

    <Fact>
    Public Sub SplitOneAndMergeTwoKeepEachAccountsTotal()
        AddTr("ATM", "Cash", Now.Date, 100)
        AddTr("Coffee", "Card", Now.Date, 5)
        AddTr("Coffee", "Card", Now.Date, 7)
        Dim f As New tsplitsall1
        f.Show()
        Assert.Equal(3, f.DataGridView1.Rows.Count)
        Pick(f, "ATM")
        f.ComboBox1.Text = "Grocer" : f.TextBox1.Text = "30"
        ' ATM 100 is split by 30, giving ATM 70 and Grocer 30, both on Cash.
        f.Button2.PerformClick()
        Pick(f, "Coffee")
        f.ComboBox1.Text = "Cafe"
        ' The two Coffee rows on Card (5 + 7) merge into one Cafe row of 12, so the grid goes from
        ' 4 rows back to 3.
        f.Button2.PerformClick()
        Assert.Equal("ATM|Cash|70;Cafe|Card|12;Grocer|Cash|30", Scalar("select group_concat(payee||'|'||accounts1||'|'||printf('%g',amount), ';') from (select * from tr1 order by payee)"))
        Assert.Equal(3, f.DataGridView1.Rows.Count)
    End Sub

    Private Shared Sub Pick(ByVal f As tsplitsall1, ByVal vendor As String)
        f.DataGridView1.ClearSelection()
        For Each r As DataGridViewRow In f.DataGridView1.Rows
            ' Column 2 is the Vendor column; column 0 is the hidden id and column 1 the date.
            r.Selected = (CStr(r.Cells(2).Value) = vendor)
        Next
    End Sub

    <Fact>
    Public Sub SplitNeedsAnAmountBelowTheExpenseAndMergeOneAccount()
        AddTr("ATM", "Cash", Now.Date, 100)
        AddTr("Coffee", "Card", Now.Date, 5)
        AddTr("Salary", "Cash", Now.Date, 0, 500)
        Dim f As New tsplitsall1
        f.Show()
        ' Credits are not offered.
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Pick(f, "ATM")
        f.ComboBox1.Text = "Grocer"
        Dim m As New List(Of String)
        ' "abc" is not a number, "100" is not below the expense of 100, and "0" is not above 0.
        ' Each gives one message and changes nothing.
        For Each amount In {"abc", "100", "0"}
            f.TextBox1.Text = amount
            m.AddRange(Answer("OK", Sub() f.Button2.PerformClick()))
        Next
        ' Selecting all rows picks ATM on Cash and Coffee on Card, so the merge is refused as
        ' spanning two accounts.
        f.DataGridView1.SelectAll()
        m.AddRange(Answer("OK", Sub() f.Button2.PerformClick()))
        Assert.Equal(4, m.Count)
        Assert.Contains("numeric", m(0))
        Assert.Contains("less than", m(1))
        Assert.Contains("less than", m(2))
        Assert.Contains("one account", m(3))
        Assert.Equal(3L, Scalar("select count(*) from tr1"))
        ' Nothing was written: still three rows and 100 + 5 + 0 = 105.
        Assert.Equal(105.0, Scalar("select sum(amount) from tr1"))
    End Sub

    <Fact>
    Public Sub CalendarShowsEachMonthsTransactions()
        Dim thisMonth As New Date(Now.Year, Now.Month, 1)
        AddTr("Grocer", "Cash", thisMonth, 10)
        AddTr("Salary", "Cash", thisMonth.AddDays(1), 0, 300)
        AddTr("Rent", "Cash", thisMonth.AddMonths(-1).AddDays(4), 500)
        Dim f As New transcal1
        f.Show()
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' Only this month's two transaction dates are bolded; last month's Rent is not.
        Assert.Equal({thisMonth, thisMonth.AddDays(1)}, f.MonthCalendar1.BoldedDates)
        Assert.EndsWith(": 10", f.Label2.Text)
        Assert.EndsWith(": 300", f.Label3.Text)
        ' Choosing a day in last month switches the grid to that month, where Rent is the only
        ' row.
        f.MonthCalendar1.SetDate(thisMonth.AddMonths(-1).AddDays(9))
        Assert.Equal("Rent", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value)
    End Sub

    <Fact>
    Public Sub DeleteAllEmptiesTheRegisterOnlyAfterYes()
        AddTr("Grocer", "Cash", Now.Date, 10)
        AddTr("Rent", "Cash", Now.Date, 500)
        Dim v As New transall1
        v.Show()
        Dim f As New deleteall1
        f.Show()
        ' "No" leaves both rows. After "Yes", m(0) is the confirmation and m(1) the message saying
        ' the rows were deleted.
        Answer("No", Sub() f.Button1.PerformClick())
        Assert.Equal(2L, Scalar("select count(*) from tr1"))
        Dim m = Answer("Yes", Sub() f.Button1.PerformClick())
        Assert.Contains("deleted", m(1))
        Assert.Equal(0L, Scalar("select count(*) from tr1"))
        ' The open register screen must be emptied too, not only the table.
        Assert.Equal(0, v.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub StatementShowsAndDeletesOneAccountsPeriod()
        AddAccount("Cash", 100, Now.Date.AddDays(-40))
        AddAccount("Card", 0, Now.Date.AddDays(-40))
        AddTr("Grocer", "Cash", Now.Date.AddDays(-2), 10)
        AddTr("Salary", "Cash", Now.Date.AddDays(-1), 0, 300)
        AddTr("Rent", "Cash", Now.Date.AddDays(-30), 500)
        AddTr("Cafe", "Card", Now.Date.AddDays(-1), 4)
        Dim f As New statementsall1
        f.Show()
        f.ComboBox1.SelectedItem = "Cash"
        f.DateTimePicker1.Value = Now.Date.AddDays(-7) : f.DateTimePicker2.Value = Now.Date
        f.Button1.PerformClick()
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' Only Cash in the last 7 days counts: Grocer 10 and Salary 300, so net is 300 - 10 = 290.
        ' Rent (30 days ago) and the Card row are left out.
        Assert.Equal("Transactions: 2    Expense: 10    Credit: 300    Net: 290", f.Label4.Text)
        Answer("Yes", Sub() f.Button2.PerformClick())
        ' The delete removes only the two listed rows, leaving Rent and Cafe.
        Assert.Equal("Cafe;Rent", Scalar("select group_concat(payee, ';') from (select payee from tr1 order by payee)"))
        Assert.Equal(0, f.DataGridView1.Rows.Count)
    End Sub

    ' ---- Dashboard ----

    <Fact>
    Public Sub DashboardSearchUpAndDownWorkAfterANarrowerSearch()
        For Each k As String In {"report", "rename", "receipt", "rent", "repeat", "record"}
            ' All six keywords start with "re", so "re" lists six results.
            Run("insert into searchall1(keyword1,title1,form1) values('" & k & "','" & k & "','accounts1')")
        Next
        Dim f As New date1
        f.Show()
        f.TextBox1.Text = "re"
        For i As Integer = 1 To 5
            Fire(f, "TextBox1_KeyUp", f.TextBox1, New KeyEventArgs(Keys.Down))
        Next
        ' Narrowing to "ren" leaves only rename and rent. After five Down presses on the longer
        ' list, one more Down is expected to select row 1 of the shorter one.
        f.TextBox1.Text = "ren"
        Fire(f, "TextBox1_KeyUp", f.TextBox1, New KeyEventArgs(Keys.Down))
        Assert.True(f.DataGridView3.Rows(1).Selected)
    End Sub

    <Fact>
    Public Sub DashboardSearchEnterWithNoResultSelectedRaisesNothing()
        Run("insert into searchall1(keyword1,title1,form1) values('report','Reports','report1')")
        Dim f As New date1
        f.Show()
        f.TextBox1.Text = "re"
        ' A Ctrl+click on the selected result clears the selection.
        f.DataGridView3.ClearSelection()
        ' Nothing is asserted: the test passes if Enter with no result selected raises no
        ' exception.
        Fire(f, "TextBox1_KeyPress", f.TextBox1, New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    <Fact>
    Public Sub DashboardShowsTheMonthsTotalsAndItsSearchOpensAScreen()
        AddAccount("Cash", 500, Now.Date)
        AddAccount("Visa", -200, Now.Date, "Credit Card")
        AddTr("Grocer", "Cash", Now.Date, 60, 0, "Grocery")
        AddTr("Cinema", "Cash", Now.Date, 40, 0, "Entertainment")
        Run("insert into searchall1(keyword1,title1,form1) values('add account new','Add Accounts','accounts1')")
        Dim f As New date1
        f.Show()
        ' For each category row, cells 0, 1 and 3 are compared: Grocery 60 and Entertainment 40.
        Assert.Equal("Grocery|60|60;Entertainment|40|40", String.Join(";", From r As DataGridViewRow In f.DataGridView1.Rows Select r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(3).Value))
        Assert.Equal("Grocery|60|1200", String.Join("|", f.DataGridView2.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)))
        ' The three labels are Cash 500, Visa -200 and their sum, 500 + (-200) = 300.
        Assert.Equal({"500", "-200", "300"}, {f.Label5.Text, f.Label7.Text, f.Label9.Text})
        ' The pie's first slice (Grocery, 60%) starts at three o'clock and runs clockwise.
        Assert.Equal(Color.Orange.ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(135, 135).ToArgb())
        f.TextBox1.Text = "account"
        Assert.Equal("Add Accounts", f.DataGridView3.Rows(0).Cells(0).Value)
        ' The search for "account" lists Add Accounts first, and Enter on it must open an
        ' accounts1 form.
        Fire(f, "TextBox1_KeyPress", f.TextBox1, New KeyPressEventArgs(ChrW(Keys.Enter)))
        Assert.NotNull(Opened(Of accounts1)())
    End Sub
End Class
