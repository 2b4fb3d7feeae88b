''' <summary>
''' The default categories. setupf1 resets category1 through it.
''' </summary>
Public Class defaultcategories1

    ''' <summary>
    ''' Empties category1 (categorydefaults1.adddefault1) and inserts the 20 defaults again, so they are the
    ''' first 20 rows that categoryb1 locks.
    ''' </summary>
    Public Sub resetcategories1()
        Dim catdefaults1 As New categorydefaults1
        catdefaults1.adddefault1()
        catdefaults1.adddefaultcategories()
    End Sub
End Class
