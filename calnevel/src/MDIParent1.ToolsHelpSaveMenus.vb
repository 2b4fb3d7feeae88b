Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private Sub OneTimePaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneTimePaymentToolStripMenuItem.Click
        Try
            onetimebills1.Close()
        Catch ex As Exception
        End Try
        onetimebills1.MdiParent = Me
        onetimebills1.Show()
    End Sub

    Private Sub RecurringPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecurringPaymentToolStripMenuItem.Click
        Try
            billsr1.Close()
        Catch ex As Exception
        End Try
        billsr1.MdiParent = Me
        billsr1.Show()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Try
            emicalcall1.Close()
        Catch ex As Exception
        End Try
        emicalcall1.MdiParent = Me
        emicalcall1.Show()
    End Sub

    Private Sub MyFriendsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyFriendsToolStripMenuItem.Click
        Try
            friendsall1.Close()
        Catch ex As Exception
        End Try
        friendsall1.MdiParent = Me
        friendsall1.Show()
    End Sub

    Private Sub AddTransactionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTransactionsToolStripMenuItem1.Click
        Try
            friendstradd1.Close()
        Catch ex As Exception
        End Try
        friendstradd1.MdiParent = Me
        friendstradd1.Show()
    End Sub

    Private Sub ViewTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewTransactionsToolStripMenuItem.Click
        Try
            friendstrv1.Close()
        Catch ex As Exception
        End Try
        friendstrv1.MdiParent = Me
        friendstrv1.Show()
    End Sub

    Private Sub ImportTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTransactionsToolStripMenuItem.Click
        Try
            friendsimporttr1.Close()
        Catch ex As Exception

        End Try

        friendsimporttr1.MdiParent = Me
        friendsimporttr1.Show()
    End Sub

    Private Sub ICICIBankFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ICICIBankFormatToolStripMenuItem.Click
        My.Settings.bank1 = "icici"
        My.Settings.rules1 = "CSV"
        My.Settings.Save()
        Dim frm As upload1 = New upload1
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub StateBankOfIndiaFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateBankOfIndiaFormatToolStripMenuItem.Click
        My.Settings.bank1 = "sbi"
        My.Settings.rules1 = "CSV"
        My.Settings.Save()
        Dim frm As upload1 = New upload1
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub CitibankIndiaFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CitibankIndiaFormatToolStripMenuItem.Click
        My.Settings.rules1 = "CSV"
        My.Settings.bank1 = "citi"
        Dim frm As upload1 = New upload1
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ExcelOrCSVFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelOrCSVFormatToolStripMenuItem.Click
        Dim db1 As New database1
        If db1.checkaccounts > 0 Then

        Else
            MsgBox("Please add accounts.", vbInformation, "Information")
            Try
                ball1.Close()
            Catch ex As Exception
            End Try
            ball1.MdiParent = Me
            ball1.Show()
            Exit Sub
        End If
        My.Settings.rules1 = "CSV"
        My.Settings.bank1 = ""
        My.Settings.Save()
        Dim frm As upload1 = New upload1
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        Try
            configuration1.Close()
        Catch ex As Exception

        End Try
        configuration1.MdiParent = Me
        configuration1.Show()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim step1 As Integer = 0
        Dim sc As New sharesclass1
        sc.checkshares1()
        step1 = step1 + 1
        sc.savefamily1()
        step1 = step1 + 1
        Dim sp As savep1 = Nothing
        Try
            Cursor = Cursors.WaitCursor
            sp = New savep1
            sp.loadcategory1(My.Settings.profile)
            step1 = step1 + 1
            sp.loadrules1(My.Settings.profile)
            step1 = step1 + 1
            sp.loadtaxr1("")
            step1 = step1 + 1
            sp.loadtr1("")
            step1 = step1 + 1
            sp.loadtr11("")
            step1 = step1 + 1
            sp.loadtax1(My.Settings.profile)
            step1 = step1 + 1
            sp.closecon1()
            Cursor = Cursors.Default
        Catch ex As Exception
            If sp IsNot Nothing Then sp.closecon1()
            MsgBox("Profiles save error. ID=" & step1 & " " & ex.Message, vbInformation, "Information")
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves the working data into the current profile. Returns False when the save failed (the
    ''' message has been shown), so callers do not go on as if it was saved.
    ''' </summary>
    Public Function saveprofiles1() As Boolean
        Dim step1 As Integer = 0
        Dim sc As New sharesclass1
        sc.checkshares1()
        step1 = step1 + 1
        sc.savefamily1()
        step1 = step1 + 1
        Dim sp As savep1 = Nothing
        Try
            Cursor = Cursors.WaitCursor
            sp = New savep1
            sp.loadcategory1(My.Settings.profile)
            step1 = step1 + 1
            sp.loadrules1(My.Settings.profile)
            step1 = step1 + 1
            sp.loadtaxr1("")
            step1 = step1 + 1
            sp.loadtr1("")
            step1 = step1 + 1
            sp.loadtr11("")
            step1 = step1 + 1
            sp.loadtax1(My.Settings.profile)
            step1 = step1 + 1
            sp.closecon1()
            Cursor = Cursors.Default
        Catch ex As Exception
            If sp IsNot Nothing Then sp.closecon1()
            MsgBox("Profiles save error. ErrorId=" & step1 & " " & ex.Message, vbInformation, "Information")
            Cursor = Cursors.Default
            Return False
        End Try
        Return True
    End Function

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Try
            saveprofiles1()
        Catch ex As Exception
            MsgBox("Profile Save Error. " & ex.Message, vbInformation, "Information")
        End Try
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        Try
            report1.Close()
        Catch ex As Exception
        End Try
        report1.MdiParent = Me
        report1.Show()
    End Sub


    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        Try
            System.Diagnostics.Process.Start("SolteVik2009.pdf")
        Catch ex As Exception
            MsgBox("Help file could not be opened. Please visit the product download page to download the updated help file", vbInformation, "Information")
        End Try

    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("SolteVik2009.pdf")
        Catch ex As Exception
            MsgBox("Help file could not be opened. Please visit the product download page to download the updated help file", vbInformation, "Information")
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            aboutform1.Close()
        Catch ex As Exception
        End Try
        aboutform1.ShowDialog()
    End Sub

    Private Sub ResetCategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCategoriesToolStripMenuItem.Click
        Try
            setupf1.Close()
        Catch ex As Exception
        End Try
        setupf1.MdiParent = Me
        setupf1.Show()
    End Sub

    Private Sub ImportOnlineTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportOnlineTransactionsToolStripMenuItem.Click
        Try
            transimport.Close()
        Catch ex As Exception
        End Try
        transimport.MdiParent = Me
        transimport.Show()
    End Sub


    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Try
            deleteprofilesall1.Close()
        Catch ex As Exception
        End Try
        deleteprofilesall1.MdiParent = Me
        deleteprofilesall1.Show()
    End Sub

    Private Sub AmountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountToolStripMenuItem.Click
        Try
            Try
                debtfree1.Close()
            Catch ex As Exception
            End Try
            debtfree1.MdiParent = Me
            debtfree1.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MonthsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthsToolStripMenuItem.Click
        Try
            Try
                wwibdf1.Close()
            Catch ex As Exception
            End Try
            wwibdf1.MdiParent = Me
            wwibdf1.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeleteAllTransactionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionsToolStripMenuItem1.Click
        Try
            deleteall1.Close()
        Catch ex As Exception
        End Try
        deleteall1.MdiParent = Me
        deleteall1.Show()
    End Sub

    Private Sub MicrosoftMoneyExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MicrosoftMoneyExportToolStripMenuItem.Click
        Dim db1 As New database1
        If db1.checkaccounts > 0 Then
            Try
                moneyimportall1.Close()
            Catch ex As Exception
            End Try
            moneyimportall1.MdiParent = Me
            moneyimportall1.Show()
        Else
            MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
            Try
                moneyimportall1.Close()
            Catch ex As Exception
            End Try
            Try
                accounts1.Close()
            Catch ex As Exception
            End Try
            accounts1.ShowDialog()
            moneyimportall1.MdiParent = Me
            moneyimportall1.Show()
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Try
            autoupdateri1.Close()
        Catch ex As Exception
            MsgBox("Error:" & vbNewLine & ex.Message, vbInformation, "Information")
        End Try
        autoupdateri1.MdiParent = Me
        autoupdateri1.Show()
    End Sub

    Private Sub MyCapitalAssetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyCapitalAssetsToolStripMenuItem.Click
        Try
            assets1.Close()
        Catch ex As Exception
        End Try
        assets1.MdiParent = Me
        assets1.Show()
    End Sub

    Private Sub LinkTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkTransactionsToolStripMenuItem.Click
        Try
            assetstr1.Close()
        Catch ex As Exception
        End Try
        assetstr1.MdiParent = Me
        assetstr1.Show()
    End Sub

    Private Sub AssetReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssetReportToolStripMenuItem.Click
        Try
            capassetsr1.Close()
        Catch ex As Exception
        End Try
        capassetsr1.MdiParent = Me
        capassetsr1.Show()
    End Sub

    Private Sub ExportForMobileEditionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportForMobileEditionToolStripMenuItem.Click
        Try
            backupsync1.Close()
        Catch ex As Exception
        End Try
        backupsync1.MdiParent = Me

        backupsync1.Show()
    End Sub

    Private Sub ImportForMobileEditionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportForMobileEditionToolStripMenuItem.Click
        Try
            backupsync2.Close()
        Catch ex As Exception
        End Try
        backupsync2.MdiParent = Me

        backupsync2.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Try
            sample1.Close()
        Catch ex As Exception
        End Try
        sample1.MdiParent = Me

        sample1.Show()
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            sample2.Close()
        Catch ex As Exception
        End Try
        sample2.MdiParent = Me

        sample2.Show()
    End Sub

    Private Sub BuddyReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuddyReportToolStripMenuItem.Click
        Try
            buddyr1.Close()
        Catch ex As Exception
        End Try
        buddyr1.MdiParent = Me
        buddyr1.Show()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ti = ti + 1
        If ti = 5 Then
            Timer1.Stop()
            splash1.Close()
        End If
    End Sub

    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click

    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click

    End Sub

    Private Sub NetPresentGainOrLossAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetPresentGainOrLossAnalysisToolStripMenuItem.Click
        Try
            sharesnetgla1.Close()
        Catch ex As Exception
        End Try
        sharesnetgla1.MdiParent = Me
        sharesnetgla1.Show()
    End Sub

    Private Sub JustMimicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JustMimicToolStripMenuItem.Click
        Dim help1 As New contexthelp1

        help1.RichTextBox1.Text = New helpall1().getjustmimic1()
        help1.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click

    End Sub

    Private Sub SearchByCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchByCodeToolStripMenuItem.Click
        Try
            stockr1.Close()
        Catch ex As Exception
        End Try
        stockr1.MdiParent = Me
        stockr1.Show()
    End Sub

    Private Sub SearchByNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchByNameToolStripMenuItem.Click
        Try
            stockr2.Close()
        Catch ex As Exception
        End Try
        stockr2.MdiParent = Me
        stockr2.Show()
    End Sub

    Private Sub UnzipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnzipToolStripMenuItem.Click
        Try
            zip1.Close()
        Catch ex As Exception
        End Try
        zip1.MdiParent = Me
        zip1.Show()
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click

    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Try
            shares1.Close()
        Catch ex As Exception
        End Try
        shares1.MdiParent = Me
        shares1.Show()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        Try
            sharesall1.Close()
        Catch ex As Exception
        End Try
        sharesall1.MdiParent = Me
        sharesall1.Show()
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        Try
            seci1.Close()
        Catch ex As Exception
        End Try
        seci1.MdiParent = Me
        seci1.Show()
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        Try
            bsenseimport1.Close()
        Catch ex As Exception
        End Try
        bsenseimport1.MdiParent = Me
        bsenseimport1.Show()
    End Sub
End Class
