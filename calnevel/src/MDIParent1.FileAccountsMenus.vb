' Partial form class for the MDI parent window that answers the File and account menus by opening
' child windows inside it. New and Open first close every child, and New can also save the current
' profile first. The account, transaction, category and rule items each close their own form and
' reopen it as a child of this window. Before a transaction or OFX form opens, a database count is
' checked. If there are no accounts, the account form opens as a modal dialog first, and the
' requested form opens once that dialog closes.
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form


    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
        ' Yes saves the current profile before moving on, No moves on without saving, and Cancel
        ' leaves everything open. A failed save shows its message and leaves everything open too.
        Dim answer1 As MsgBoxResult = MsgBox("Press yes to save your current profile and continue.", MsgBoxStyle.YesNoCancel, "Information")
        If (answer1 = MsgBoxResult.Yes) Then
            Try
                If saveprofiles1() = False Then Exit Sub

            Catch ex As Exception
                MsgBox("Profile save error.", MsgBoxStyle.Information, "Information")
                Exit Sub
            End Try


        ElseIf (answer1 = MsgBoxResult.Cancel) Then
            Exit Sub

        End If
        Try
            ' The child count is read once at the start. Each Close removes that form from
            ' MdiChildren, so index 0 always holds the next open child. With 3 children, the loop
            ' closes whichever form is first three times.
            For i As Integer = 0 To MdiChildren.Length - 1

                MdiChildren(0).Close()

            Next
        Catch ex As Exception

        End Try
        ' The profile form becomes a child only after the old children are gone, so it opens in an
        ' empty parent window.
        profilesform1.MdiParent = Me
        profilesform1.Show()

    End Sub

    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click

        Try
            ' Uses the same close-all loop as ShowNewForm, but without a save prompt, before
            ' showing the profile form that profilesm1 refers to.
            For i As Integer = 0 To MdiChildren.Length - 1

                MdiChildren(0).Close()

            Next
        Catch ex As Exception

        End Try
        profilesm1.MdiParent = Me
        profilesm1.Show()

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim saveFileDialog As New SaveFileDialog()

        ' The dialog starts in the user's Documents folder, and it lists .txt files first because
        ' of the filter order.
        saveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        saveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"


        ' Passing Me makes the dialog modal to this window. The If body runs only when the user
        ' confirms a file name.
        If saveFileDialog.ShowDialog(Me) = DialogResult.OK Then



        End If


    End Sub


    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' LayoutMdi arranges only the children of this window, here as overlapping windows.
        Me.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.LayoutMdi(MdiLayout.TileVertical)


    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.LayoutMdi(MdiLayout.TileHorizontal)


    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' MdiChildren returns an array, so closing forms during the loop does not change the
        ' sequence being walked.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next

    End Sub

    Private Sub AddAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAccountsToolStripMenuItem.Click
        ' Close is tried first, and any exception it raises is ignored. The form is then parented
        ' to this window and shown whether or not it was open before.
        Try
            accounts1.Close()
        Catch ex As Exception

        End Try
        accounts1.MdiParent = Me
        accounts1.Show()
    End Sub

    Private Sub ViewOrEditAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewOrEditAccountsToolStripMenuItem.Click
        Try
            ball1.Close()
        Catch ex As Exception

        End Try
        ball1.MdiParent = Me
        ball1.Show()
    End Sub

    Private Sub AddTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTransactionsToolStripMenuItem.Click

        ' The result of checkaccounts is compared with zero to decide whether any account exists
        ' before the transaction entry form can open.
        Dim db1 As New database1
        If (db1.checkaccounts > 0) Then

            Try
                temptr1.Close()
            Catch ex As Exception

            End Try
            temptr1.MdiParent = Me
            temptr1.Show()
        Else
            ' With no accounts, the transaction form is closed and the account form is opened so
            ' the user can create one.
            MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
            Try
                temptr1.Close()
            Catch ex As Exception

            End Try
            Try
                ball1.Close()
            Catch ex As Exception

            End Try
            ' ShowDialog blocks until the user closes the account form. Only then does temptr1
            ' open, and it opens even if no account was added. This ShowDialog call does not set
            ' ball1's MdiParent.
            ball1.ShowDialog()
            temptr1.MdiParent = Me
            temptr1.Show()


        End If
    End Sub

    Private Sub EditTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTransactionsToolStripMenuItem.Click
        ' Accounts are checked before transactions. If both counts are zero, only the "add
        ' accounts" message appears.
        Dim is1 As New intall1
        If (is1.getaccounts() = 0) Then
            MsgBox("Please add accounts.", MsgBoxStyle.Information, "Information")
            Try
                ball1.Close()
            Catch ex As Exception

            End Try
            ball1.MdiParent = Me
            ball1.Show()
        ElseIf (is1.gettransall1() = 0) Then
            ' A Yes answer opens the entry form instead of the list and exits. A No answer falls
            ' through and opens the transaction list anyway.
            If (MsgBox("There is no transaction. Would you like to add transactions?", MsgBoxStyle.YesNo, "Information") = MsgBoxResult.Yes) Then
                Try
                    temptr1.Close()
                Catch ex As Exception

                End Try
                temptr1.MdiParent = Me
                temptr1.Show()
                Exit Sub
            End If
            Try
                transall1.Close()
            Catch ex As Exception

            End Try
            transall1.MdiParent = Me

            transall1.Show()

            ' The cursor is reset to the default after the list form is shown, in both branches
            ' that open transall1.
            Me.Cursor = Cursors.Default
        Else

            Try
                transall1.Close()
            Catch ex As Exception

            End Try
            transall1.MdiParent = Me

            transall1.Show()
            Me.Cursor = Cursors.Default
        End If


    End Sub

    Private Sub CategoriesAndBudgetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriesAndBudgetToolStripMenuItem.Click
        Try
            categoryb1.Close()
        Catch ex As Exception

        End Try
        categoryb1.MdiParent = Me
        categoryb1.Show()
    End Sub

    Private Sub SpendingCategoryRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpendingCategoryRulesToolStripMenuItem.Click
        Try
            rulesall1.Close()
        Catch ex As Exception

        End Try
        rulesall1.MdiParent = Me
        rulesall1.Show()
    End Sub

    Private Sub ViewCategoryRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCategoryRulesToolStripMenuItem.Click
        Try
            rules1.Close()
        Catch ex As Exception

        End Try
        rules1.MdiParent = Me
        rules1.Show()
    End Sub

    ''' <summary>
    ''' Follows the same rules as adding transactions: OFX import opens directly when accounts
    ''' exist. Otherwise it waits for the account dialog to close first.
    ''' </summary>
    Private Sub OFXFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OFXFormatToolStripMenuItem.Click
        Dim db1 As New database1
        If (db1.checkaccounts > 0) Then
            Try
                ofxmall1.Close()
            Catch ex As Exception

            End Try
            ofxmall1.MdiParent = Me
            ofxmall1.Show()
        Else
            MsgBox("Please add accounts", MsgBoxStyle.Information, "Information")
            Try
                ofxmall1.Close()
            Catch ex As Exception

            End Try
            Try
                ball1.Close()
            Catch ex As Exception

            End Try
            ball1.ShowDialog()
            ofxmall1.MdiParent = Me
            ofxmall1.Show()
        End If
    End Sub


End Class
