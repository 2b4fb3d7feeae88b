Imports System.Data.SqlServerCe
''' <summary>
''' Default categorisation rules (Tools > Reset rules, and setupf1). trules1 holds "contains" rules
''' that importrules1.updatetempall1 applies in id order, the first match winning, so the more
''' specific texts come first.
''' </summary>
Public Class defaultrules1
    ''' <summary>
    ''' Each row pairs the text to find in a payee (column 0) with the category to give it (column
    ''' 1); rows are inserted top to bottom, so a row's place here is its place in the insert order
    ''' of trules1.
    ''' </summary>
    Private defaults1 As String(,) = { _
        {"RESTAURANT", "Dining Out"}, {"CAFE", "Dining Out"}, {"PIZZA", "Dining Out"}, _
        {"AUTOMOBILE", "Automobile"}, {"CAR SERVICE", "Automobile"}, _
        {"AMAZON", "Shopping"}, {"SHOPPING", "Shopping"}, _
        {"CINEMA", "Entertainment"}, {"MOVIE", "Entertainment"}, _
        {"SALARY", "Income"}, {"PAYROLL", "Income"}, _
        {"FURNITURE", "Household"}, _
        {"INSURANCE", "Bills"}, _
        {"GROCER", "Grocery"}, {"SUPERMARKET", "Grocery"}, _
        {"APPAREL", "Clothing"}, {"CLOTHING", "Clothing"}, _
        {"AIRLINE", "Travel"}, {"HOTEL", "Travel"}, {"RAILWAY", "Travel"}, _
        {"GIFT", "Gift"}, _
        {"PHARMACY", "Healthcare"}, {"HOSPITAL", "Healthcare"}, {"CLINIC", "Healthcare"}, _
        {"MUTUAL FUND", "Investment"}, _
        {"ELECTRIC", "Utilities"}, {"WATER", "Utilities"}, {"TELEPHONE", "Utilities"}, {"INTERNET", "Utilities"}, _
        {"PETROL", "Gas"}, {"FUEL", "Gas"}, _
        {"INTEREST", "Interest"}, _
        {"SERVICE CHARGE", "Account Related"}, {"BANK CHARGE", "Account Related"}, _
        {"DONATION", "Charity"}, {"CHARITY", "Charity"}, _
        {"PAYMENT", "Payment"}}

    ''' <summary>
    ''' Replaces the rules of trules1 with the defaults above.
    ''' </summary>
    Public Sub install1()
        ' The delete and each insert run as separate statements, so an exception part way leaves
        ' trules1 holding only the rows inserted up to that point.
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from trules1"
            cmd1.ExecuteNonQuery()
            cmd1.CommandText = "insert into trules1 (payee,category) values(@payee,@category)"
            ' GetUpperBound(0) is the last row index, so the loop runs from 0 to 36 over the 37
            ' pairs.
            For i As Integer = 0 To defaults1.GetUpperBound(0)
                ' Clearing is needed because the same command is reused; without it each pass
                ' would add a second @payee and @category to the ones left from the pass before.
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@payee", defaults1(i, 0))
                cmd1.Parameters.AddWithValue("@category", defaults1(i, 1))
                cmd1.ExecuteNonQuery()
            Next
            con1.Close()
        End Using
    End Sub
End Class
