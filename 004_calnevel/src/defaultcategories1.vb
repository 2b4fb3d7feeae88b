Imports System.Data.SqlServerCe
''' <summary>
''' The default categories. importrules1 only constructs it; setupf1 resets category1 through it.
''' </summary>
Public Class defaultcategories1

    ''' <summary>
    ''' Deletes every category and inserts the 20 defaults again (Class31.adddefaultcategories), so
    ''' they are the first 20 rows that categoryb1 locks.
    ''' </summary>
    Public Sub resetcategories1()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd1 As New SqlCeCommand
            cmd1.Connection = con1
            cmd1.CommandText = "delete from category1"
            cmd1.ExecuteNonQuery()
            con1.Close()
        End Using
        Dim c1 As New Class31
        c1.adddefaultcategories()
    End Sub
End Class
