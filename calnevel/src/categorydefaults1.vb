' Seeds the category1 table of a SQL Server Compact database with a fixed list of category names.
' Each method opens its own connection from the Test11ConnectionString application setting. Each
' connection sits inside a Using block, so it is disposed even if a statement throws.
' adddefaultcategories reuses one command object and swaps its CommandText before each
' ExecuteNonQuery, so all of its statements run on the same open connection.
Imports System.Data.SqlServerCe
Partial Public Class categorydefaults1



    ''' <summary>
    ''' Runs adddefault12 to completion before opening a separate connection of its own.
    ''' </summary>
    Public Sub adddefault1()
        adddefault12()
        Using connf As New SqlCeConnection()
            connf.ConnectionString = My.Settings.Test11ConnectionString
            connf.Open()
            Dim commf As New SqlCeCommand()
            commf.Connection = connf
            commf.CommandText = ("insert into category1(category) values('Dining Out')")
            connf.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts twenty rows, each pairing a category name with the same budget literal '1200'. The
    ''' statements run one at a time with no transaction. If one throws, the rows inserted before it
    ''' stay, and the exception leaves the method after Using disposes the connection. Nothing here
    ''' checks for existing rows, so a second call sends the same twenty inserts again.
    ''' </summary>
    Public Sub adddefaultcategories()
        Using connf As New SqlCeConnection()
            connf.ConnectionString = My.Settings.Test11ConnectionString
            connf.Open()
            Dim commf As New SqlCeCommand()
            commf.Connection = connf
            commf.CommandText = ("insert into category1(category,budget) values('Dining Out','1200')")
            ' Each ExecuteNonQuery must come right after its own CommandText assignment, because
            ' the shared command holds only the most recent text.
            commf.ExecuteNonQuery()
            commf.CommandText = ("insert into category1(category,budget) values('Automobile','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Shopping','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Entertainment','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Income','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Household','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Bills','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Grocery','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Clothing','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Travel','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Gift','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Healthcare','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Investment','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Utilities','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Gas','1200')")
            commf.ExecuteNonQuery()


            commf.CommandText = ("insert into category1(category,budget) values('Misc','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Interest','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Account Related','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Charity','1200')")
            commf.ExecuteNonQuery()

            commf.CommandText = ("insert into category1(category,budget) values('Payment','1200')")
            commf.ExecuteNonQuery()

            ' Closes explicitly before End Using, which would also close the connection on
            ' disposal.
            connf.Close()
        End Using
    End Sub

End Class
