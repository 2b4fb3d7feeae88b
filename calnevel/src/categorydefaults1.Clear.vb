Imports System.Data.SqlServerCe
Partial Public Class categorydefaults1

    ''' <summary>
    ''' First step of adddefault1: empties category1 so that the default categories can be added
    ''' again without failing on the unique category name.
    ''' </summary>
    Public Sub adddefault12()
        Dim db1 As New database1
        db1.insertdata1("delete from category1")
    End Sub
End Class
