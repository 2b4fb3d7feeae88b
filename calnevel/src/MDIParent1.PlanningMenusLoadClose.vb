' Handlers in the main MDI window open child windows from the menus. Most follow one pattern: try
' to close the child, ignoring any exception, then set this window as its MdiParent and show it.
' Load runs a fixed start-up sequence: culture and settings flags, client-area colour, licence
' acceptance, the key check that may switch to lite mode, then two modal dialogs. checkmenu
' switches a fixed set of feature menu items and toolbar buttons on or off together. FormClosing
' asks whether to save the current profile and can cancel the close.
Imports System.Globalization
Imports System.Threading


Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form
   
    ''' <summary>
    ''' Opens qifmall1 only when db1.checkaccounts returns more than zero. A result of zero or less
    ''' shows a message, closes any open qifmall1, and opens ball1 in its place.
    ''' </summary>
    Private Sub QIFFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QIFFormatToolStripMenuItem.Click
        Dim db1 As database1
        db1 = New database1
        If db1.checkaccounts > 0 Then
            Try
                ' Close is wrapped in an empty Catch, so a failure to close never stops the window
                ' from being shown afterwards.
                qifmall1.Close()
            Catch ex As Exception
            End Try
            qifmall1.MdiParent = Me
            qifmall1.Show()

        Else
            MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
            Try
                qifmall1.Close()
            Catch ex As Exception
            End Try
            Try
                ball1.Close()
            Catch ex As Exception
            End Try
            ' ball1 is closed and reopened the same way qifmall1 is in the other branch.
            ball1.MdiParent = Me
            ball1.Show()
        End If
    End Sub

    ''' <summary>
    ''' The wait cursor stays on the main window while report1 is closed, attached and shown. It is
    ''' reset to the default afterwards.
    ''' </summary>
    Private Sub SpendingAnalyzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpendingAnalyzerToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            report1.Close()
        Catch ex As Exception
        End Try
        report1.MdiParent = Me
        report1.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same cursor handling as the spending analyser, applied to budgetr1.
    ''' </summary>
    Private Sub BudgetVsActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BudgetVsActualToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            budgetr1.Close()
        Catch ex As Exception
        End Try
        budgetr1.MdiParent = Me
        budgetr1.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each handler from here on applies the close, attach and show pattern to its own child
    ''' window.
    ''' </summary>
    Private Sub MergeOrSplitTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeOrSplitTransactionsToolStripMenuItem.Click
        Try
            tsplitsall1.Close()
        Catch ex As Exception
        End Try
        tsplitsall1.MdiParent = Me
        tsplitsall1.Show()
    End Sub

    Private Sub TransactionCalendarByMonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionCalendarByMonthToolStripMenuItem.Click
        Try
            transcal1.Close()
        Catch ex As Exception
        End Try
        transcal1.MdiParent = Me
        transcal1.Show()
    End Sub

    Private Sub DeleteAllTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TaxProvisionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxProvisionsToolStripMenuItem.Click
        Try
            tax1.Close()
        Catch ex As Exception

        End Try
        tax1.MdiParent = Me
        tax1.Show()
    End Sub

    Private Sub TaxRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxRulesToolStripMenuItem.Click
        Try
            taxr1.Close()
        Catch ex As Exception

        End Try

        taxr1.MdiParent = Me
        taxr1.Show()
    End Sub

    Private Sub ViewTaxRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewTaxRulesToolStripMenuItem.Click
        Try
            taxr11.Close()
        Catch ex As Exception

        End Try
        taxr11.MdiParent = Me
        taxr11.Show()
    End Sub

    Private Sub AddRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRulesToolStripMenuItem.Click
        Try
            essentials1.Close()
        Catch ex As Exception

        End Try
        essentials1.MdiParent = Me
        essentials1.Show()
    End Sub

    Private Sub ViewRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewRulesToolStripMenuItem.Click
        Try
            ves1.Close()
        Catch ex As Exception
        End Try
        ves1.MdiParent = Me
        ves1.Show()
    End Sub

    Private Sub TaxAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxAnalysisToolStripMenuItem.Click
        Try
            taxrall1.Close()
        Catch ex As Exception
        End Try
        taxrall1.MdiParent = Me
        taxrall1.Show()
    End Sub

    Private Sub MyPotentialSavingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyPotentialSavingsToolStripMenuItem.Click
        Try
            potentials1.Close()
        Catch ex As Exception
        End Try
        potentials1.MdiParent = Me
        potentials1.Show()
    End Sub

    Private Sub MyDashboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyDashboardToolStripMenuItem.Click
        Try
            date1.Close()
        Catch ex As Exception
        End Try
        ' Only date1 is given a start position, CenterScreen, before it is attached and shown.
        date1.StartPosition = FormStartPosition.CenterScreen
        date1.MdiParent = Me
        date1.Show()
    End Sub

    Private Sub AddFixedDepositsAndInvestmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFixedDepositsAndInvestmentsToolStripMenuItem.Click
        Try
            inv1.Close()
        Catch ex As Exception
        End Try
        inv1.MdiParent = Me
        inv1.Show()
    End Sub

    Private Sub ViewFixedDepositsAndInvestmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewFixedDepositsAndInvestmentsToolStripMenuItem.Click
        Try
            plansall1.Close()
        Catch ex As Exception
        End Try
        plansall1.MdiParent = Me
        plansall1.Show()
    End Sub

    Private Sub ViewAndManageMyStatementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAndManageMyStatementsToolStripMenuItem.Click
        Try
            statementsall1.Close()
        Catch ex As Exception
        End Try
        statementsall1.MdiParent = Me
        statementsall1.Show()
    End Sub

    Private Sub FutureTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FutureTransactionsToolStripMenuItem.Click
        Try
            transall11.Close()
        Catch ex As Exception
        End Try
        transall11.MdiParent = Me
        transall11.Show()
    End Sub

    Private Sub ShortTermPlanningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortTermPlanningToolStripMenuItem.Click
        Try
            financial1.Close()
        Catch ex As Exception
        End Try
        financial1.MdiParent = Me
        financial1.Show()
    End Sub

    Private Sub MyFamilyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyFamilyToolStripMenuItem.Click
        Try
            familyall1.Close()
        Catch ex As Exception

        End Try
        familyall1.MdiParent = Me
        familyall1.Show()
    End Sub

    Private Sub FamilyFinancePlanningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FamilyFinancePlanningToolStripMenuItem.Click
        Try
            lifep1.Close()
        Catch ex As Exception

        End Try
        lifep1.MdiParent = Me
        lifep1.Show()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Try
            cania1.Close()
        Catch ex As Exception
        End Try
        cania1.MdiParent = Me
        cania1.Show()
    End Sub

    Private Sub MySavingsCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySavingsCalculatorToolStripMenuItem.Click
        Try
            savingsform1.Close()
        Catch ex As Exception
        End Try
        savingsform1.MdiParent = Me
        savingsform1.Show()
    End Sub

    Private Sub MyTargetInvestmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTargetInvestmentToolStripMenuItem.Click
        Try
            targets1.Close()
        Catch ex As Exception
        End Try
        targets1.MdiParent = Me
        targets1.Show()
    End Sub

    Private Sub EstimateNetWorthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstimateNetWorthToolStripMenuItem.Click
        Try
            estimated1.Close()
        Catch ex As Exception
        End Try
        estimated1.MdiParent = Me
        estimated1.Show()
    End Sub

    Private Sub MyRetirementPlanningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyRetirementPlanningToolStripMenuItem.Click
        ' The outer Try also swallows exceptions from setting MdiParent and from Show. A click on
        ' this item therefore never raises an error out of the handler.
        Try
            Try
                wcir11.Close()
            Catch ex As Exception
            End Try
            wcir11.MdiParent = Me
            wcir11.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DebtFreeCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebtFreeCalculatorToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' A True argument enables every listed item and a False argument disables them; nothing else
    ''' is toggled. The window title is set to the same text whichever value is passed. Load calls
    ''' this with False when the key check throws.
    ''' </summary>
    Sub checkmenu(ByVal OK1 As Boolean)
        ToolStripMenuItem4.Enabled = OK1
        FixedDepositsAndInvestmentsToolStripMenuItem.Enabled = OK1
        AddFixedDepositsAndInvestmentsToolStripMenuItem.Enabled = OK1
        ViewFixedDepositsAndInvestmentsToolStripMenuItem.Enabled = OK1
        ExpenseReportToolStripMenuItem1.Enabled = OK1
        NewExpenseReportToolStripMenuItem.Enabled = OK1
        ImportTransactionsToExpenseReportToolStripMenuItem1.Enabled = OK1
        ViewExpenseReportsToolStripMenuItem.Enabled = OK1
        MyCapitalAssetsToolStripMenuItem.Enabled = OK1
        LinkTransactionsToolStripMenuItem.Enabled = OK1
        ToolStripMenuItem9.Enabled = OK1
        BuddySplitToolStripMenuItem.Enabled = OK1
        MyFriendsToolStripMenuItem.Enabled = OK1
        AddTransactionsToolStripMenuItem1.Enabled = OK1
        ImportTransactionsToolStripMenuItem.Enabled = OK1
        ViewTransactionsToolStripMenuItem.Enabled = OK1
        BuddyReportToolStripMenuItem.Enabled = OK1
        ToolStripMenuItem10.Enabled = OK1
        ToolStripMenuItem15.Enabled = OK1
        MyPotentialSavingsToolStripMenuItem.Enabled = OK1
        EstimatedVsActualsToolStripMenuItem.Enabled = OK1
        ProjectedSavingsToolStripMenuItem.Enabled = OK1
        HistoricalExpenseAndCreditToolStripMenuItem.Enabled = OK1
        AssetReportToolStripMenuItem.Enabled = OK1
        OptionsToolStripMenuItem.Enabled = OK1
        MySavingsCalculatorToolStripMenuItem.Enabled = OK1
        MyTargetInvestmentToolStripMenuItem.Enabled = OK1
        EstimateNetWorthToolStripMenuItem.Enabled = OK1
        MyRetirementPlanningToolStripMenuItem.Enabled = OK1
        DebtFreeCalculatorToolStripMenuItem.Enabled = OK1
        ' The title does not depend on OK1.
        Me.Text = "SolteVik Lite Edition"
        ' The New and Open menu items and their matching toolbar buttons are switched along with
        ' the feature items.
        NewToolStripMenuItem.Enabled = OK1
        OpenToolStripMenuItem.Enabled = OK1
        NewToolStripButton.Enabled = OK1
        OpenToolStripButton.Enabled = OK1
        ToolStripMenuItem24.Enabled = OK1
    End Sub
    
    ''' <summary>
    ''' Decides whether the main window may close and, if asked, saves the profile first. Setting
    ''' e.Cancel to True keeps the window open.
    ''' </summary>
    Private Sub MDIParent1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When exitf is True the handler returns at once: no sharing or family calls, no prompt
        ' and no save.
        If My.Settings.exitf = True Then
            Exit Sub
        End If
        ' Nothing is prompted or saved when no profile name is stored.
        If My.Settings.profile <> "" Then
            Dim sc1 As sharesclass1
            sc1 = New sharesclass1
            ' checkshares1 and savefamily1 run before the question is asked. They therefore run
            ' even when the user then picks Cancel.
            sc1.checkshares1()
            sc1.savefamily1()
            Dim answer1 As DialogResult
            ' MsgBox returns a MsgBoxResult. It is compared with DialogResult members, which have
            ' the same numeric values for Yes, No and Cancel.
            answer1 = MsgBox("Press yes to save and exit current session", MsgBoxStyle.YesNoCancel, "Information")
            Select Case answer1
                Case DialogResult.Yes
                    Me.Cursor = Cursors.WaitCursor

                    Try
                        Dim save1 As savep1
                        save1 = New savep1
                        ' The first three save calls receive the stored profile name and the last
                        ' three receive an empty string. If any call throws, the later calls are
                        ' skipped.
                        save1.loadcategory1(My.Settings.profile)
                        save1.loadrules1(My.Settings.profile)
                        save1.loadtax1(My.Settings.profile)
                        save1.loadtaxr1("")
                        save1.loadtr1("")
                        save1.loadtr11("")
                    Catch ex As Exception
                        ' A failed save is reported and keeps the main window open.
                        MsgBox("Profile save error. " + ex.Message, MsgBoxStyle.Information, "Information")
                        e.Cancel = True
                    End Try

                    Me.Cursor = Cursors.Default
                ' No lets the close go ahead without running the save calls.
                Case DialogResult.No
                ' Cancel is the only answer that always keeps the window open; Yes keeps it open
                ' only if a save call failed.
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Colours the MDI client area, the background behind child windows, by trying each top-level
    ''' control as an MdiClient.
    ''' </summary>
    Sub loadcolor1()
        Dim c As Control
        Dim mdii As Windows.Forms.MdiClient
        For Each c In Me.Controls

            Try

                ' Assigning a Control to an MdiClient variable is a runtime narrowing conversion.
                ' It throws InvalidCastException for any other control type, and the empty Catch
                ' moves on to the next control. Only the MdiClient gets the colour.
                mdii = c

                mdii.BackColor = Color.LightBlue

            Catch ex As Exception
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Start-up order matters. Settings flags are reset before the licence and key checks set them.
    ''' The licence must be accepted before the key check runs. The two modal dialogs at the end
    ''' hold Load until each one is closed.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' Fixes number and date formatting on the UI thread to en-US, with user overrides allowed
        ' by the True argument, whatever the machine's regional settings are.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US", True)
        If SystemInformation.PrimaryMonitorSize.Width < 1280 Then

        End If
        ' lite1 starts False on every launch; only the key check below sets it to True.
        My.Settings.lite1 = False

        ' exitf is cleared so that FormClosing prompts normally unless something later sets it
        ' again.
        My.Settings.exitf = False
        ti = 0
        loadcolor1()

        ' Seeds bankac1 only when it is empty: the text "no" is encrypted with a fixed key and
        ' saved straight away. Later launches find it non-empty and skip this block.
        If My.Settings.bankac1 = "" Then
            Dim cs41 As cs4.StringCipher
            cs41 = New cs4.StringCipher
            My.Settings.bankac1 = cs41.EncryptString128Bit("no", "YOUR_ENCRYPTION_KEY")
            My.Settings.Save()
        End If
       
        ' A stored value of "yes" means the licence was accepted earlier, so the dialog is
        ' skipped.
        If My.Settings.lacc = "yes" Then

        Else
            ' license1 is preset to "no" before the modal dialog opens. If the dialog does not
            ' change it, the check below closes the main window and leaves Load.
            My.Settings.license1 = "no"
            license1.ShowDialog()
            If My.Settings.license1 = "no" Then
                Me.Close()
                Exit Sub
            End If
                
            ' Acceptance is saved so the dialog is not shown on later launches.
            My.Settings.lacc = "yes"
            My.Settings.Save()

        End If


        ' A False result from checkkey1 switches to lite mode with a message but leaves the menus
        ' enabled. An exception instead gives a different message, switches to lite mode and
        ' disables the menus through checkmenu.
        Try
            Dim check1 As check1
            check1 = New check1

            If check1.checkkey1 = False Then
                MsgBox("This program has expired. It will now run as FREE LITE version." + vbNewLine + "Please enter a new key anytime to access all features.", MsgBoxStyle.Information, "Information")
                My.Settings.lite1 = True

            End If
        Catch ex As Exception
            MsgBox("Please run this software as Administrator in order to use all the features. The program will now run as FREE Lite version.", MsgBoxStyle.Information, "Information")
            My.Settings.lite1 = True
            checkmenu(False)
        End Try

        ' Keywords are loaded before the backup and profile dialogs open.
        Dim search21 As search1
        search21 = New search1
        search21.loadkeywordsall1()

        ' backupall1 opens modally first and profilesform1 after it. Each ShowDialog blocks Load
        ' until that dialog closes.
        backupall1.ShowDialog()
        profilesform1.ShowDialog()
        ' The profile's data is loaded now: remind the user of the bills due.
        Dim bills1 As New checkbillsall1
       
        ' The wait cursor set at the start of Load covers the key check, keyword load and both
        ' dialogs.
        Me.Cursor = Cursors.Default

        
    End Sub

    ''' <summary>
    ''' Opens keysall1 with the same close, attach and show pattern as the other menu handlers.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            keysall1.Close()
        Catch ex As Exception
        End Try
        keysall1.MdiParent = Me
        keysall1.Show()
    End Sub

    Private Sub CreateNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The three expense report items open expense1, importtr1 and viewetr1. checkmenu enables and
    ''' disables these items as a group.
    ''' </summary>
    Private Sub NewExpenseReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewExpenseReportToolStripMenuItem.Click
        Try
            expense1.Close()
        Catch ex As Exception
        End Try
        expense1.MdiParent = Me
        expense1.Show()
    End Sub

    Private Sub ImportTransactionsToExpenseReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTransactionsToExpenseReportToolStripMenuItem1.Click
        Try
            importtr1.Close()
        Catch ex As Exception
        End Try

        ' importtr1 is attached to this window only after any open instance has been closed.
        importtr1.MdiParent = Me
        importtr1.Show()
    End Sub

    Private Sub ViewExpenseReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewExpenseReportsToolStripMenuItem.Click
        Try
            viewetr1.Close()
        Catch ex As Exception
        End Try
        viewetr1.MdiParent = Me
        viewetr1.Show()
    End Sub

    Private Sub AddStocksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddStocksToolStripMenuItem.Click

    End Sub

    Private Sub ViewStocksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewStocksToolStripMenuItem.Click

    End Sub

    Private Sub PresentValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresentValueToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' proj1, projsavings1 and histrical1 sit behind the items that checkmenu disables together
    ''' with the other report entries.
    ''' </summary>
    Private Sub EstimatedVsActualsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstimatedVsActualsToolStripMenuItem.Click
        Try
            proj1.Close()
        Catch ex As Exception
        End Try
        proj1.MdiParent = Me
        proj1.Show()
    End Sub

    Private Sub ProjectedSavingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectedSavingsToolStripMenuItem.Click
        Try
            projsavings1.Close()
        Catch ex As Exception
        End Try
        projsavings1.MdiParent = Me
        projsavings1.Show()
    End Sub

    ''' <summary>
    ''' histrical1 is closed, attached and shown like the other report children.
    ''' </summary>
    Private Sub HistoricalExpenseAndCreditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoricalExpenseAndCreditToolStripMenuItem.Click
        Try
            histrical1.Close()
        Catch ex As Exception
        End Try
        histrical1.MdiParent = Me
        histrical1.Show()
    End Sub

    ''' <summary>
    ''' feasibility1 opens with the shared pattern. Its menu item is not among those switched by
    ''' checkmenu.
    ''' </summary>
    Private Sub ReviewMyPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewMyPlanToolStripMenuItem.Click
        Try
            feasibility1.Close()
        Catch ex As Exception
        End Try
        feasibility1.MdiParent = Me
        feasibility1.Show()
    End Sub

End Class
