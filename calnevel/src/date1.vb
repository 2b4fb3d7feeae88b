Public Class date1
    ''' <summary>
    ''' The flag is combined into the window class style inside CreateParams, so it takes effect
    ''' when the window handle is created rather than on an already shown form.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = &H20000   ' ADD DROP SHADOW.
    ''' <summary>
    ''' Filled by calctotal1 for the date range last passed to it; calc1 writes tdebit1 into its SQL
    ''' text as the divisor of the percentage column.
    ''' </summary>
    Public tdebit1 As Double
    Public tcredit1 As Double
    Public d12 As dashboarddrawing1
    ''' <summary>
    ''' The import worker started by Button2_Click and polled by Timer2_Tick; it stays Nothing until
    ''' the first import, which is why Button2_Click reads IsAlive inside a Try.
    ''' </summary>
    Public t1 As Threading.Thread
    ''' <summary>
    ''' initial1 and final1 hold the tr1 row count before and after an import; Timer2_Tick compares
    ''' them to decide whether to open transall1.
    ''' </summary>
    Public initial1 As Integer
    Public final1 As Integer
    ''' <summary>
    ''' loadls1 fills this ListBox, but the instance is only created at the end of date1_Load, so
    ''' loadls1 depends on Load having run first.
    ''' </summary>
    Public ls1 As ListBox
    Private search12 As search12

    Public Sub New()
        MyBase.New()
        ' Created before InitializeComponent, so the helper already exists when any designer-wired
        ' TextBox1 event fires during setup.
        search12 = New search12
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Read by WinForms when the window handle is created, so the extra class style applies from
    ''' the first time the form is shown.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim param As CreateParams

            param = MyBase.CreateParams
            ' Or keeps every class style bit the base form already set and only adds the shadow
            ' bit.
            param.ClassStyle = param.ClassStyle Or CS_DROPSHADOW

            Return param

        End Get
    End Property
    ''' <summary>
    ''' Fills tdebit1 and tcredit1 with the debit and credit totals of tr1 between dt1 and dt2, both
    ''' ends included by BETWEEN; calc1 calls it first so the divisor is current.
    ''' </summary>
    Public Sub calctotal1(ByVal dt1 As Date, ByVal dt2 As Date)
        ' The 0.01 starting values stay when the sums come back NULL (no rows in range) or cannot
        ' be converted, and a debit sum of zero (credits only) also becomes 0.01. That keeps the
        ' divisor in calc1's % Expense column from ever being zero.
        tdebit1 = 0.01
        tcredit1 = 0.01
        ' An aggregate with no GROUP BY returns exactly one row even for an empty range, with NULL
        ' sums in that case.
        Dim cmdstring1 As String = "Select sum(amount),sum(credit1) from tr1 where date between @dt1 and @dt2"
        Using cn As New SqlServerCe.SqlCeConnection

            cn.ConnectionString = My.Settings.Test11ConnectionString
            cn.Open()
            Dim cmd1 As New SqlServerCe.SqlCeCommand
            cmd1.Connection = cn
            cmd1.CommandText = cmdstring1
            cmd1.Parameters.AddWithValue("@dt1", dt1)
            cmd1.Parameters.AddWithValue("@dt2", dt2)
            Dim dr As SqlServerCe.SqlCeDataReader = cmd1.ExecuteReader()
            ' Because the query yields a single row, this loop body runs once.
            Do While dr.Read = True
                Try
                    tdebit1 = Convert.ToDouble(dr.GetValue(0))
                    If tdebit1 = 0 Then tdebit1 = 0.01
                Catch ex As Exception

                End Try
                Try
                    ' Unlike the debit, a credit sum of zero is kept as 0, because only the debit
                    ' is used as a divisor.
                    tcredit1 = Convert.ToDouble(dr.GetValue(1))
                Catch ex As Exception

                End Try

            Loop
            ' The reader is closed before the connection; the Using block disposes the connection
            ' again on exit or on an exception.
            dr.Close()
            cn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Fills DataGridView1 with per-category expense, credit and share of total expense, and
    ''' DataGridView2 with actual expense beside budget, both for the same date range. calctotal1
    ''' must run first because tdebit1 is pasted into the query as text. Example: total debits 2000
    ''' and a category summing 500 give 500 / 2000 * 100 = 25.00 in % Expense.
    ''' </summary>
    Public Sub calc1(ByVal dt1 As Date, ByVal dt2 As Date)
        calctotal1(dt1, dt2)
        Dim db1 As New database1
        ' The dates and tdebit1 are turned into text with the thread culture, which date1_Load
        ' sets to en-US so the number uses a period and the dates use a month-first layout. Only
        ' an empty category becomes 'unassigned'; the descending order makes row 0 of
        ' DataGridView1 the category with the largest share.
        Dim cmdstring1 As String = "SELECT CASE category WHEN '' THEN 'unassigned' ELSE category END AS Category, ROUND(SUM(amount), 2) AS Expense, Round(SUM(credit1),2) AS Credit, ROUND(SUM(amount) / " & tdebit1 & " * 100, 2) AS [% Expense] FROM tr1 WHERE (date BETWEEN '" & dt1 & "' AND '" & dt2 & "') GROUP BY category order by [% Expense] desc"
        db1.loaddgview1(DataGridView1, cmdstring1)
        ' The join uses the already renamed category, so an 'unassigned' row finds a budget only
        ' if category1 holds a category with that literal name. LEFT OUTER JOIN keeps categories
        ' that have no budget row, and their Budget comes back NULL, which the CASE leaves as
        ' NULL.
        Dim cmdstring2 As String = "SELECT tbl1.Category, tbl1.debit AS [Actual Expense], CASE category1.budget WHEN '' THEN 'unassigned' ELSE category1.budget END AS Budget FROM (SELECT CASE category WHEN '' THEN 'unassigned' ELSE category END AS Category, ROUND(SUM(amount), 2) AS debit, SUM(credit1) AS Expr1 FROM tr1 WHERE (date BETWEEN '" & dt1 & "' AND '" & dt2 & "') GROUP BY category) AS tbl1 LEFT OUTER JOIN category1 ON tbl1.Category = category1.category order by [Actual Expense] desc"
        db1.loaddgview1(DataGridView2, cmdstring2)
    End Sub
    ''' <summary>
    ''' Builds the dashboard range from the current time back to the same time of day on the last
    ''' day of the previous month. Example: at 10:30 on day 15 of a month, AddDays(-15) lands at
    ''' 10:30 on the previous month's last day, and that instant through now is the range.
    ''' </summary>
    Public Sub load1()
        Dim cls2 As New calcallbal1
        ' updateaccts is called before any query, so the totals and balances below are computed
        ' after it returns.
        cls2.updateaccts()
        Dim cdate1 As Date = Date.Now
        Dim dates2 As Date = cdate1.AddDays(-cdate1.Day)

        calc1(dates2, cdate1)
        Dim d1 As New dashboard1
        Try

            ' A failure in dashboard1.calc1 is swallowed, so the grids already filled by calc1
            ' above still show.
            d1.calc1(dates2, cdate1)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Refresh button: requeries both grids, reloads the three balance labels, then redraws the
    ''' chart from the new DataGridView1 contents.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        load1()
        Dim d1 As New dashboard1
        d1.loadbalances1(Label5, Label7, Label9)


        Dim d2 As New dashboarddrawing1
        Try

            ' draw1 receives DataGridView1, so it runs after load1 has refilled that grid; drawing
            ' errors are ignored so the click never fails.
            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Focus changes and repaints all call draw1 again with the current DataGridView1 and
    ''' PictureBox1, each time through a new dashboarddrawing1.
    ''' </summary>
    Private Sub date1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the number of rows in tr1, or 0 if the value cannot be converted; Button2_Click and
    ''' Timer2_Tick use it as a before and after marker around an import.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim cn1 As New SqlServerCe.SqlCeConnection
        cn1.ConnectionString = My.Settings.Test11ConnectionString
        cn1.Open()
        Dim cmd1 As New SqlServerCe.SqlCeCommand

        cmd1.Connection = cn1
        Dim count1 As Integer = 0
        cmd1.CommandText = "Select count(*) from tr1"
        Dim dr1 As SqlServerCe.SqlCeDataReader = cmd1.ExecuteReader
        ' COUNT(*) always returns one row, so this reads a single value.
        Do While dr1.Read = True
            Try
                count1 = Convert.ToInt32(dr1.GetValue(0))
            Catch ex As Exception

            End Try
        Loop
        dr1.Close()
        cn1.Close()
        Return count1
    End Function

    ''' <summary>
    ''' Clears first, so repeated calls do not stack duplicate entries; each item added is a form
    ''' object, and the ListBox shows each one through its ToString.
    ''' </summary>
    Public Sub loadls1()
        ls1.Items.Clear()

        ls1.Items.Add(ball1)
        ls1.Items.Add(accounts1)
        ls1.Items.Add(temptr1)
        ls1.Items.Add(addcategory1)
        ls1.Items.Add(assets1)
        ls1.Items.Add(assetstr1)
        ls1.Items.Add(autoimport1)


    End Sub
    ''' <summary>
    ''' Rescales the form's top-level controls when the primary screen is at most 1200 wide and at
    ''' most 800 high, against a 1280 x 800 design size. Load only calls it below 1280 wide, so
    ''' widths 1201 to 1279 return here unchanged. Example: at 1024 x 768 the factors are 0.8 and
    ''' 0.96, so a control at Left 500, Top 100 moves to 400, 96.
    ''' </summary>
    Public Sub checksize1()
        Dim mh1 As Double = 800
        Dim mw1 As Double = 1280
        Dim height1 As Double
        Dim width1 As Double = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width
        If width1 > 1200 Then
        Else

            height1 = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Height
            If height1 > 800 Then

            Else
                MsgBox("Your current resolution is " & width1 & " X " & height1 & vbCrLf & "Optimum resolution is 1280 X 800", MsgBoxStyle.Information, "Information")
                ' Me.Controls holds only direct children, so controls nested inside panels or
                ' group boxes are neither moved nor resized here.
                For i As Integer = 0 To Me.Controls.Count - 1
                    ' Panels keep their size and buttons keep their height, but every control is
                    ' still repositioned by the two lines after this If.
                    If Me.Controls.Item(i).Name.ToLower.Contains("panel") Then

                    Else
                        If Me.Controls.Item(i).Name.ToLower.Contains("button") Then

                        Else
                            ' The product is a Double assigned back to an Integer property, so VB
                            ' rounds it to the nearest whole pixel.
                            Me.Controls.Item(i).Height = Me.Controls.Item(i).Height * height1 / mh1
                        End If
                        Me.Controls.Item(i).Width = Me.Controls.Item(i).Width * width1 / mw1
                    End If
                    Me.Controls.Item(i).Left = Me.Controls.Item(i).Left * width1 / mw1
                    Me.Controls.Item(i).Top = Me.Controls.Item(i).Top * height1 / mh1
                Next
                ' At exactly 800 wide the group box caption is shortened to fit the narrower
                ' layout.
                If width1 = 800 Then
                    GroupBox1.Text = "My Balances"
                End If
            End If
        End If
    End Sub

    Private Sub date1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before load1 so that numbers and dates concatenated into calc1's SQL text use en-US
        ' formatting whatever the machine culture.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", True)

        If System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width < 1280 Then
            checksize1()
        End If
        ' Starts arrow-key navigation of the search results at the first row.
        curtxtpos1 = 0



        initial1 = 0
        final1 = 0
        ' Shows the what's-new page from the web when a network connection is reported, otherwise
        ' from a copy in the application's startup folder.
        If My.Computer.Network.IsAvailable = True Then
            WebBrowser1.Navigate("http://www.finance-tools.example/whatsnew1.html", False)

        Else

            WebBrowser1.Navigate(Application.StartupPath + "\whatsnew1.html", False)
        End If



        ' Fills both grids before the balances and chart, because draw1 below reads DataGridView1.
        load1()

        Label2.Text = "Budget vs Expense this month"
        Dim d1 As New dashboard1
        d1.loadbalances1(Label5, Label7, Label9)



        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
        d12 = New dashboarddrawing1

        Timer1.Start()
        ' Created here rather than in the designer, so it does not exist until Load has finished.
        ls1 = New ListBox


    End Sub


    Private Sub date1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub date1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

        Catch ex As Exception

        End Try
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub date1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the rules form that fits the row: the full rules list for the 'unassigned' row, the
    ''' per-category rules form otherwise. A header double-click has RowIndex -1, and the resulting
    ''' exception is swallowed.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Try

            If DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString = "unassigned" Then
                rulesall1.MdiParent = MDIParent1
                rulesall1.Show()
            Else
                rules1.MdiParent = MDIParent1
                rules1.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Column 0 opens the rules forms and column 3 opens the category budget form. Each default
    ''' form instance is closed first; after Close, the next access to the VB default instance
    ''' creates a new form, so Show always opens a fresh one under MDIParent1.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        Try

            If e.ColumnIndex = 0 Then
                If DataGridView2.Rows(e.RowIndex).Cells(0).Value.ToString = "unassigned" Then
                    Try
                        rulesall1.Close()
                    Catch ex As Exception

                    End Try
                    rulesall1.MdiParent = MDIParent1
                    rulesall1.Show()
                Else
                    Try
                        rules1.Close()
                    Catch ex As Exception

                    End Try
                    rules1.MdiParent = MDIParent1
                    rules1.Show()
                End If

            End If
            If e.ColumnIndex = 3 Then

                Try
                    categoryb1.Close()
                Catch ex As Exception

                End Try

                categoryb1.MdiParent = MDIParent1
                categoryb1.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every link handler below follows this pattern: close any open default instance, catch the
    ''' error if closing fails, then make a new one an MDI child of MDIParent1 and show it.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try

            ball1.Close()
        Catch ex As Exception

        End Try
        ball1.MdiParent = MDIParent1
        ball1.Show()

    End Sub


    ''' <summary>
    ''' Redraws the chart from the current grid contents without requerying the database.
    ''' </summary>
    Private Sub DRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DRefresh.Click

        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub





    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    ''' <summary>
    ''' Starts an auto-import on a background thread after checking that accounts exist and that at
    ''' least one is supported; Timer2 then watches the thread from the UI thread.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim db1 As New database1
        If db1.checkaccounts > 0 Then
        Else
            MsgBox("Please add accounts.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim is1 As New intall1
        If is1.getsupportedaccounts = 0 Then

            MsgBox("Your accounts are not supported for autoimport. Please download the available updates or contact support@finance-tools.example.", MsgBoxStyle.Information, "Information")

            Exit Sub

        End If


        Try
            ' The first time t1 is Nothing and the exception is swallowed; if an import is still
            ' running, DoEvents only processes pending messages once and does not wait.
            If t1.IsAlive = True Then
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try

        ' Counted before the thread starts so that every row the import adds shows up in the later
        ' comparison.
        initial1 = getidcnt1()
        Button2.Enabled = False

        PictureBox2.Visible = True
        t1 = New Threading.Thread(AddressOf autoimport12)
        ' SetApartmentState must be called before Start; setting it afterwards throws.
        t1.SetApartmentState(Threading.ApartmentState.STA)
        t1.Start()
        Timer2.Start()

    End Sub
    ''' <summary>
    ''' Runs on the worker thread; catching here shows import errors in a message box instead of
    ''' letting an unhandled exception end the process.
    ''' </summary>
    Public Sub autoimport12()
        Try
            Dim aic1 As New autoimportallaccounts1
            aic1.autoimport1()

        Catch ex As Exception
            MsgBox("Import error." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Once the import thread has ended it restores the button and busy
    ''' image, stops polling, and opens the transaction list only if rows were added. Example: 120
    ''' rows before and 135 after opens transall1, while 120 and 120 opens nothing.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        If t1.IsAlive = True Then

        Else
            PictureBox2.Visible = False
            Button2.Enabled = True
            Timer2.Stop()
            final1 = getidcnt1()
            If final1 > initial1 Then
                Try

                    transall1.Close()
                Catch ex As Exception

                End Try
                transall1.MdiParent = MDIParent1
                transall1.Show()
            End If
        End If
    End Sub

    Private Sub Panel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Panel1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' StartPosition is set on the fresh instance before Show, because a start position set after
    ''' showing has no effect.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try

            setupf1.Close()
        Catch ex As Exception

        End Try
        setupf1.StartPosition = FormStartPosition.CenterScreen
        setupf1.MdiParent = MDIParent1
        setupf1.Show()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try

            categoryb1.Close()
        Catch ex As Exception

        End Try
        categoryb1.StartPosition = FormStartPosition.CenterScreen
        categoryb1.MdiParent = MDIParent1
        categoryb1.Show()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try

            report1.Close()
        Catch ex As Exception

        End Try
        report1.StartPosition = FormStartPosition.CenterScreen

        report1.MdiParent = MDIParent1
        report1.Show()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try

            budgetr1.Close()
        Catch ex As Exception

        End Try
        budgetr1.StartPosition = FormStartPosition.CenterScreen

        budgetr1.MdiParent = MDIParent1
        budgetr1.Show()
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Try

            financial1.Close()
        Catch ex As Exception

        End Try
        financial1.StartPosition = FormStartPosition.CenterScreen

        financial1.MdiParent = MDIParent1
        financial1.Show()
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Try

            familyall1.Close()
        Catch ex As Exception

        End Try
        familyall1.StartPosition = FormStartPosition.CenterScreen
        familyall1.MdiParent = MDIParent1
        familyall1.Show()
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Try

            lifep1.Close()
        Catch ex As Exception

        End Try
        lifep1.StartPosition = FormStartPosition.CenterScreen
        lifep1.MdiParent = MDIParent1
        lifep1.Show()
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Try

            proj1.Close()
        Catch ex As Exception

        End Try
        proj1.StartPosition = FormStartPosition.CenterScreen
        proj1.MdiParent = MDIParent1
        proj1.Show()
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Try

            potentials1.Close()
        Catch ex As Exception

        End Try
        potentials1.StartPosition = FormStartPosition.CenterScreen
        potentials1.MdiParent = MDIParent1
        potentials1.Show()
    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Try

            cania1.Close()
        Catch ex As Exception

        End Try
        cania1.StartPosition = FormStartPosition.CenterScreen
        cania1.MdiParent = MDIParent1
        cania1.Show()
    End Sub

    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Try

            wcir11.Close()
        Catch ex As Exception

        End Try
        wcir11.StartPosition = FormStartPosition.CenterScreen
        wcir11.MdiParent = MDIParent1
        wcir11.Show()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
    ''' <summary>
    ''' Public form of the same guarded redraw the event handlers do.
    ''' </summary>
    Public Sub trytodrawpie()
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Redraws whenever the picture box itself repaints, for example after another window uncovers
    ''' it.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim d2 As New dashboarddrawing1
        Try

            d2.draw1(DataGridView1, PictureBox1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Try

            prules11.Close()
        Catch ex As Exception

        End Try
        prules11.MdiParent = MDIParent1
        prules11.Show()

    End Sub


    ''' <summary>
    ''' Reruns the search for the current text; TextChanged already does this on every edit.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        search12.loaddgview1(DataGridView3, TextBox1.Text)
    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub
    ''' <summary>
    ''' Sets the import rule type and bank setting from a search result's text, compared
    ''' case-insensitively. The first matching branch wins, so a text with a bank keyword and
    ''' 'manual' keeps its bank even if it also contains 'csv'. Text with none of the keywords
    ''' leaves the settings unchanged.
    ''' </summary>
    Public Sub setsearch1(ByVal str1 As String)
        If str1.ToLower.Contains("state") AndAlso str1.ToLower.Contains("manual") Then
            My.Settings.bank1 = "sbi"
            My.Settings.rules1 = "CSV"
            My.Settings.Save()

        ElseIf str1.ToLower.Contains("citi") AndAlso str1.ToLower.Contains("manual") Then
            My.Settings.rules1 = "CSV"
            My.Settings.bank1 = "citi"
            My.Settings.Save()

        ElseIf str1.ToLower.Contains("icici") AndAlso str1.ToLower.Contains("manual") Then
            My.Settings.bank1 = "icici"
            My.Settings.rules1 = "CSV"
            My.Settings.Save()

        ElseIf str1.ToLower.Contains("csv") Then
            My.Settings.rules1 = "CSV"
            My.Settings.bank1 = ""
            My.Settings.Save()
        ElseIf str1.ToLower.Contains("excel") Then
            My.Settings.rules1 = "CSV"
            My.Settings.bank1 = ""
            My.Settings.Save()

        End If
    End Sub
    ''' <summary>
    ''' Opens the form of the row holding the first selected cell, not necessarily row 0; with no
    ''' rows it returns early, and with no selection SelectedCells(0) throws, which callers catch.
    ''' </summary>
    Public Sub showfirstitem()
        If DataGridView3.RowCount = 0 Then
            Exit Sub
        End If
        ' Settings are updated before the form is created, so the new form reads the updated
        ' values.
        setsearch1(DataGridView3.Rows(DataGridView3.SelectedCells(0).RowIndex).Cells(0).Value.ToString)

        Dim formname1 As String = DataGridView3.Rows(0).Cells(3).Value.ToString
        Dim f1 As Form
        formname1 = DataGridView3.Rows(DataGridView3.SelectedCells(0).RowIndex).Cells(3).Value.ToString
        ' Column 3 of the search results must hold a class name inside calnevel.
        ' Activator needs that class to be a Form with a public parameterless constructor. Unlike
        ' the link handlers, the form is shown without an MdiParent.
        ' This local t1 shadows the import thread field t1 within this method only. throwOnError
        ' and ignoreCase are both True, so a name with no matching type throws rather than
        ' returning Nothing.
        Dim t1 As Type = Type.GetType("calnevel." + formname1, True, True)

        f1 = Activator.CreateInstance(t1)


        f1.Show()
    End Sub
    ''' <summary>
    ''' A single click on any result row opens its form; header clicks give RowIndex -1 and the
    ''' exception is caught.
    ''' </summary>
    Private Sub DataGridView3_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView3.CellMouseClick
        Try
            setsearch1(DataGridView3.Rows(e.RowIndex).Cells(0).Value.ToString)

            Dim f1 As Form
            Dim formname1 As String = DataGridView3.Rows(e.RowIndex).Cells(3).Value.ToString
            Dim t1 As Type = Type.GetType("calnevel." + formname1, True, True)

            f1 = Activator.CreateInstance(t1)


            f1.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView3_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView3.CellMouseDoubleClick

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter in the search box opens the selected result; any failure to resolve or create the
        ' form is swallowed.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Try
                showfirstitem()
            Catch ex As Exception

            End Try
        Else

        End If
    End Sub
    ''' <summary>
    ''' Index of the search row highlighted by the arrow keys; reset to 0 on every text change and
    ''' on Load.
    ''' </summary>
    Dim curtxtpos1 As Integer
    Private Sub TextBox1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        Try
            If e.KeyCode = Keys.Up Then
                ' Puts the caret back at the end of the search text after Up, so further typing
                ' appends.
                TextBox1.SelectionStart = TextBox1.Text.Length
                ' The bounds checks stop at the first and last rows. Example: with 5 rows and
                ' curtxtpos1 at 4, Down does nothing because 4 < 4 is false.
                If DataGridView3.RowCount > 0 AndAlso curtxtpos1 > 0 Then
                    DataGridView3.Rows(curtxtpos1).Selected = False
                    curtxtpos1 = curtxtpos1 - 1
                    DataGridView3.Rows(curtxtpos1).Selected = True
                    ' Scrolls so the newly highlighted row is the first visible row.
                    DataGridView3.FirstDisplayedScrollingRowIndex = curtxtpos1
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If DataGridView3.RowCount > 0 AndAlso curtxtpos1 < DataGridView3.RowCount - 1 Then
                    DataGridView3.Rows(curtxtpos1).Selected = False
                    curtxtpos1 = curtxtpos1 + 1
                    DataGridView3.Rows(curtxtpos1).Selected = True
                    DataGridView3.FirstDisplayedScrollingRowIndex = curtxtpos1
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Every edit requeries the results, and the highlight position restarts at the top because
        ' the rows have changed.
        search12.loaddgview1(DataGridView3, TextBox1.Text)
        curtxtpos1 = 0

    End Sub

    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Try

            autoupdateri1.Close()
        Catch ex As Exception

            ' Unlike the other link handlers, a failure to close the form is reported to the user,
            ' and the form is still shown afterwards.
            MsgBox("Error:" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        autoupdateri1.MdiParent = MDIParent1
        autoupdateri1.Show()
    End Sub

    Private Sub DataGridView3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyData = Keys.Enter Then
            Try

                showfirstitem()
            Catch ex As Exception

            End Try
            ' Marking Enter handled stops the grid's default move to the next row, so the
            ' selection stays on the row just opened.
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView3.KeyPress



    End Sub

    ''' <summary>
    ''' Adds the top category from DataGridView1 to the offers page address, which is the largest
    ''' expense share given calc1's ordering, or 'none' when the grid is empty. If the cell value is
    ''' Nothing, the exception is caught and the address is opened with no category added.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        Dim url1 As String
        url1 = "http://www.finance-tools.example/myoffers1.aspx?category="
        Try
            If DataGridView1.RowCount > 0 Then
                url1 += DataGridView1.Rows(0).Cells(0).Value.ToString
            Else
                url1 += "none"
            End If
        Catch ex As Exception

        End Try
        WebBrowser1.Navigate(url1)
    End Sub

End Class
