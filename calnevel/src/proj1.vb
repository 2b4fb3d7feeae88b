' Builds and shows estimate reports in DataGridView1 for a date range chosen with two date
' pickers, filtered by category text or payee text. One of three radio buttons picks the report
' shape: a one-row summary, a per-row detail list, or an estimated-versus-actual comparison that
' joins table tr11 with table tr1. The report routines take a mode string and write their own SQL.
' They read the shared pickers and text boxes and hand the query to database1.loaddgview1, which
' fills the grid. The load handler and the two buttons are the only callers.
Imports Ionic.Zip

Public Class proj1

    Private Sub proj1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the summary option before the dispatch below means the first load always runs
        ' estsummary1 with the category filter.
        RadioButton1.Checked = True
        ' AddMonths clamps to the last valid day of the month, so a run on the 31st starts the
        ' range at the 30th or earlier.
        DateTimePicker1.Value = Now.AddMonths(-1)


        If RadioButton2.Checked = True Then
            estdetails1("category")
        ElseIf RadioButton1.Checked = True Then
            estsummary1("category")
        ElseIf RadioButton3.Checked = True Then
            estcat("category")
        End If

        ' This check runs after the report has already filled the grid. In lite mode the data
        ' stays visible, but every control is disabled.
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            Dim x As Integer
            ' Controls holds only the form's top-level controls. Disabling a container also blocks
            ' its nested children in WinForms, so the whole form becomes unusable.
            For x = 0 To Controls.Count - 1
                Controls(x).Enabled = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Any cr1 value other than "category" takes the payee branch. Each branch groups tr11 as the
    ''' estimates and tr1 as the actuals by the chosen key. The LEFT OUTER JOIN keeps every
    ''' estimated group. A category present only in tr1 is absent from the result, and an estimated
    ''' category with no tr1 rows shows null actual columns.
    ''' </summary>
    Sub estcat(ByVal cr1 As String)
        Dim sql As String

        If cr1 = "category" Then
            sql = "SELECT CASE WHEN tbl1.category = '' THEN 'unassigned' ELSE tbl1.category END AS Category, tbl1.Expense AS [Estimated Expense], tbl1.Credit, tbl11.[Actual Expense], tbl11.[Actual Credit] FROM " & _
                                                "(SELECT category, SUM(amount) AS Expense, SUM(credit1) AS Credit FROM tr11 WHERE (date BETWEEN '3/1/2009' AND '6/1/2009') AND (category LIKE '%%') GROUP BY category) AS tbl1 LEFT OUTER JOIN " & _
                                                "(SELECT category, SUM(amount) AS [Actual Expense], SUM(credit1) AS [Actual Credit] FROM tr1 WHERE (date BETWEEN '3/1/2009' AND '6/1/2009') AND (category LIKE '%%') GROUP BY category) AS tbl11 ON tbl1.category = tbl11.category "
            sql = "SELECT CASE WHEN tbl1.category = '' THEN 'unassigned' ELSE tbl1.category END AS Category, tbl1.Expense AS [Estimated Expense], tbl1.Credit, tbl11.[Actual Expense], tbl11.[Actual Credit] FROM " & _
                                                "(SELECT category, SUM(amount) AS Expense, SUM(credit1) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%') GROUP BY category) AS tbl1 LEFT OUTER JOIN " & _
                                                "(SELECT category, SUM(amount) AS [Actual Expense], SUM(credit1) AS [Actual Credit] FROM tr1 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%') GROUP BY category) AS tbl11 ON tbl1.category = tbl11.category "

            ' Doubling single quotes keeps typed text inside the LIKE literal, so Bob's becomes
            ' Bob''s. An empty box produces LIKE '%%', which matches every non-null value. The
            ' value .Date is midnight, so VB's string conversion gives the short date alone, in
            ' the current culture's format.
            sql = "SELECT CASE WHEN tbl1.category = '' THEN 'unassigned' ELSE tbl1.category END AS Category, tbl1.Expense AS [Estimated Expense], tbl1.Credit as [Estimated Credit], tbl11.[Actual Expense], tbl11.[Actual Credit] FROM " & _
                                                "(SELECT category, SUM(amount) AS Expense, SUM(credit1) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%') GROUP BY category) AS tbl1 LEFT OUTER JOIN " & _
                                                "(SELECT category, SUM(amount) AS [Actual Expense], SUM(credit1) AS [Actual Credit] FROM tr1 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%') GROUP BY category) AS tbl11 ON tbl1.category = tbl11.category "

        Else
            ' An empty payee is shown as 'unassigned' by the CASE expression. Rows whose key is
            ' null stay null.
            sql = "SELECT CASE WHEN tbl1.payee = '' THEN 'unassigned' ELSE tbl1.payee END AS Payee, tbl1.Expense AS [Estimated Expense], tbl1.Credit, tbl11.[Actual Expense], tbl11.[Actual Credit] FROM " & _
                                            "(SELECT payee, SUM(amount) AS Expense, SUM(credit1) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%') GROUP BY payee) AS tbl1 LEFT OUTER JOIN " & _
                                            "(SELECT payee, SUM(amount) AS [Actual Expense], SUM(credit1) AS [Actual Credit] FROM tr1 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%') GROUP BY payee) AS tbl11 ON tbl1.payee = tbl11.payee"

            ' This branch filters on TextBox2, not TextBox1, so a payee report ignores any
            ' category text.
            sql = "SELECT CASE WHEN tbl1.payee = '' THEN 'unassigned' ELSE tbl1.payee END AS Vendor, tbl1.Expense AS [Estimated Expense], tbl1.Credit as [Estimated Credit], tbl11.[Actual Expense], tbl11.[Actual Credit] FROM " & _
                                            "(SELECT payee, SUM(amount) AS Expense, SUM(credit1) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%') GROUP BY payee) AS tbl1 LEFT OUTER JOIN " & _
                                            "(SELECT payee, SUM(amount) AS [Actual Expense], SUM(credit1) AS [Actual Credit] FROM tr1 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%') GROUP BY payee) AS tbl11 ON tbl1.payee = tbl11.payee"
        End If


        ' A fresh database1 is created on every call, and the grid's columns come from the aliases
        ' in the final SQL text.
        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, sql)

    End Sub

    ''' <summary>
    ''' The detail query returns one row per tr11 record. It lists estimated amounts only, with no
    ''' aggregation.
    ''' </summary>
    Sub estdetails1(ByVal cr1 As String)
        Dim sql As String

        If cr1 = "category" Then
            sql = "SELECT payee as Vendor, date as Date, amount as [Estimated Expense], credit1 as [Estimated Credit] FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%')"
            sql = "SELECT category as Category, date as Date, amount as [Estimated Expense], credit1 as [Estimated Credit] FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%')"
        Else
            sql = "SELECT payee as Vendor, date as Date, amount as [Estimated Expense], credit1 as [Estimated Credit] FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%')"
        End If

        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, sql)
    End Sub

    ''' <summary>
    ''' The summary query always returns one row. SUM over zero matching rows gives NULL, so both
    ''' cells show empty rather than 0. Otherwise values are rounded to two places, so 10.005 plus
    ''' 2.1 shows as about 12.11.
    ''' </summary>
    Sub estsummary1(ByVal cr1 As String)
        Dim sql As String

        If cr1 = "category" Then
            sql = "SELECT Round(SUM(amount),2) AS Expense, Round(SUM(credit1),2) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (category LIKE '%" & TextBox1.Text.Replace("'", "''") & "%')"
        Else
            sql = "SELECT Round(SUM(amount),2) AS Expense, Round(SUM(credit1),2) AS Credit FROM tr11 WHERE (date BETWEEN '" & DateTimePicker1.Value.Date & "' AND '" & DateTimePicker2.Value.Date & "') AND (payee LIKE '%" & TextBox2.Text.Replace("'", "''") & "%')"
        End If

        Dim db1 As New database1
        db1.loaddgview1(DataGridView1, sql)
    End Sub

    ''' <summary>
    ''' Button1 reruns the checked report with the category filter. It uses the same dispatch order
    ''' as the load handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton2.Checked = True Then
            estdetails1("category")
        ElseIf RadioButton1.Checked = True Then
            estsummary1("category")
        ElseIf RadioButton3.Checked = True Then
            estcat("category")
        End If
    End Sub

    ''' <summary>
    ''' Button2 runs the same three reports keyed on payee, reading TextBox2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton2.Checked = True Then
            estdetails1("payee")
        ElseIf RadioButton1.Checked = True Then
            estsummary1("payee")
        ElseIf RadioButton3.Checked = True Then
            estcat("payee")
        End If
    End Sub

    Private Sub proj1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd

    End Sub
End Class
