''' <summary>
''' Called after accounts are saved or deleted. The account lists (DataSet1.tbalances11, read from
''' tbalances1) of the open screens that offer an Accounts choice are refilled, so a new account
''' can be picked there at once and a deleted one is gone.
''' </summary>
Public Class classacc1
    Public Sub loadaccounts()
        Dim ad1 As New DataSet1TableAdapters.tbalances11TableAdapter
        ad1.ClearBeforeFill = True
        For Each f As Form In Application.OpenForms
            If TypeOf f Is temptr1 Then ad1.Fill(CType(f, temptr1).DataSet1.tbalances11)
            If TypeOf f Is transall1 Then ad1.Fill(CType(f, transall1).DataSet1.tbalances11)
            If TypeOf f Is ball12 Then ad1.Fill(CType(f, ball12).DataSet1.tbalances11)
        Next
    End Sub
End Class
