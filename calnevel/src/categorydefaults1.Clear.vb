Imports System.Data.SqlServerCe
Partial Public Class categorydefaults1

    ''' <summary>
    ''' First step of adddefault1: empties category1 so that the default categories can be added
    ''' again without failing on the unique category name.
    ''' </summary>
    Public Sub adddefault12()
        Dim c As New database1
        c.insertdata1("delete from category1")
    End Sub
End Class
