''' <summary>
''' Fills in categories and tax values on the staged rows in temptr12, then copies those rows into
''' tr1. updateall is the entry point: it first calls updatetempall1 for substring rules from
''' trules1, then applies exact-payee rules from rules1 and tax1, and finally calls import1. Each
''' method opens its own pair of connections to the same database, reading on one and writing on the
''' other, and closes both before it returns. The order matters, because each later step overwrites
''' or fills in what the earlier steps left.
''' </summary>
Public Class importrules1
    Sub updateall()

        ' Substring rules run first, so the exact rules1 matches below can replace their result.
        updatetempall1()
        Dim con As New SqlServerCe.SqlCeConnection
        con.ConnectionString = My.Settings.Test11ConnectionString
        con.Open()
        Dim cmd As New SqlServerCe.SqlCeCommand
        cmd.Connection = con
        Dim con1 As New SqlServerCe.SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmdup As New SqlServerCe.SqlCeCommand
        cmdup.Connection = con1
        cmdup.CommandText = "update tr1 set category=''"

        cmdup.CommandText = "update tr1 set tax1=''"
        cmdup.CommandText = "update tr1 set essentials1=''"

        ' Each rules1 row updates only temptr12 rows whose payee is exactly equal, with no
        ' empty-category condition. A later rules1 row for the same payee overwrites an earlier
        ' one.
        cmd.CommandText = "Select payee,category from rules1"


        Dim dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader


        While dr1.Read = True

            cmdup.CommandText = "update temptr12 set category=@category where payee=@payee"
            cmdup.Parameters.Clear()
            cmdup.Parameters.AddWithValue("@category", dr1.GetString(1))
            cmdup.Parameters.AddWithValue("@payee", dr1.GetString(0))

            cmdup.ExecuteNonQuery()

        End While
        dr1.Close()
        cmd.CommandText = "Select payee,tax from tax1"


        dr1 = cmd.ExecuteReader


        While dr1.Read = True

            cmdup.CommandText = "update temptr12 set tax1=@tax where payee=@payee"
            cmdup.Parameters.Clear()
            ' Both values are trimmed here, so a tax1 payee with stray spaces still matches a
            ' stored payee that has none.
            cmdup.Parameters.AddWithValue("@tax", Trim(dr1.GetString(1)))
            cmdup.Parameters.AddWithValue("@payee", Trim(dr1.GetString(0)))



            cmdup.ExecuteNonQuery()

        End While
        dr1.Close()

        ' Only rows that no rule matched are still empty here. updatetempall1 has already turned
        ' NULL categories into empty strings, so those rows also become Misc.
        cmd.CommandText = "update temptr12 set category='Misc' where category=''"

        cmd.ExecuteNonQuery()

        con.Close()
        con1.Close()
        ' Runs only after both connections are closed.
        import1()
    End Sub
    Sub import1()
        Dim con As New SqlServerCe.SqlCeConnection
        con.ConnectionString = My.Settings.Test11ConnectionString
        Dim con1 As New SqlServerCe.SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con.Open()
        con1.Open()
        Dim cmd As New SqlServerCe.SqlCeCommand
        cmd.Connection = con
        Dim cmd1 As New SqlServerCe.SqlCeCommand
        cmd1.Connection = con1
        Dim cmd2 As New SqlServerCe.SqlCeCommand
        cmd2.Connection = con1

        ' The column order here fixes the ordinal indexes used below. For example, index 6 is
        ' tax1.
        cmd.CommandText = "Select payee,date1,amount,credit1,accounts,category,tax1,fitid from temptr12"


        Dim dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
        While dr1.Read = True

            ' Any tr1 row with the same payee, date, amount and credit1 is removed before the
            ' insert. Importing the same staged row twice therefore replaces the earlier row
            ' instead of adding a second one.
            cmd2.CommandText = "Delete from tr1 where payee=@payee and date=@date and amount=@amount and credit1=@credit1"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@payee", dr1.GetString(0))
            cmd2.Parameters.AddWithValue("@date", Convert.ToDateTime(dr1.GetValue(1)))
            cmd2.Parameters.AddWithValue("@amount", Convert.ToDouble(dr1.GetValue(2)))
            cmd2.Parameters.AddWithValue("@credit1", Convert.ToDouble(dr1.GetValue(3)))

            Try


                cmd1.CommandText = "Insert into tr1 (payee,date,amount,credit1,accounts1,category,description,fitid) values(@payee,@date,@amount,@credit1,@accounts,@category,@description,@fitid)"
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@payee", dr1.GetString(0))
                cmd1.Parameters.AddWithValue("@date", Convert.ToDateTime(dr1.GetValue(1)))
                cmd1.Parameters.AddWithValue("@amount", Convert.ToDouble(dr1.GetValue(2)))
                cmd1.Parameters.AddWithValue("@credit1", Convert.ToDouble(dr1.GetValue(3)))
                cmd1.Parameters.AddWithValue("@accounts", dr1.GetString(4))
                cmd1.Parameters.AddWithValue("@category", dr1.GetString(5))
                ' The staged tax1 value goes into tr1's description column. Convert.ToString turns
                ' a DBNull into an empty string rather than throwing.
                cmd1.Parameters.AddWithValue("@description", Convert.ToString(dr1.GetValue(6)))
                cmd1.Parameters.AddWithValue("@fitid", dr1.GetString(7))

                ' The delete runs only after the row's values are read, so a row that cannot be read
                ' leaves the existing entry in place.
                cmd2.ExecuteNonQuery()
                ' If the insert fails after the delete has succeeded, the matching tr1 row stays
                ' deleted. The error is shown and the loop goes on to the next staged row.
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(cmd1.CommandText & vbCrLf & ex.Message)
            End Try
        End While
        dr1.Close()
        con.Close()
        con1.Close()
    End Sub

    Sub updatetempall1()

        Dim con As New SqlServerCe.SqlCeConnection
        con.ConnectionString = My.Settings.Test11ConnectionString
        con.Open()
        Dim cmd As New SqlServerCe.SqlCeCommand
        cmd.Connection = con
        Dim con1 As New SqlServerCe.SqlCeConnection
        con1.ConnectionString = My.Settings.Test11ConnectionString
        con1.Open()
        Dim cmdup As New SqlServerCe.SqlCeCommand
        cmdup.Connection = con1
        cmdup.CommandText = "update temptr12 set category=''"
        ' Only this NULL-to-empty update runs, so the empty-category test in the loop below also
        ' catches rows that had no category.
        cmdup.CommandText = "update temptr12 set category='' where category is NULL"

        cmdup.ExecuteNonQuery()


        cmdup.CommandText = "update temptr12 set description=''"
        cmdup.CommandText = "update tr1 set essentials1=''"

        cmd.CommandText = "Select payee,category from trules1"
        ' Rules are applied in id order. Together with category = '' below, this means the
        ' lowest-id matching rule wins. For example, with rule 1 SHELL→Fuel and rule 2 SHELL
        ' OIL→Car, the payee SHELL OIL 12 gets Fuel.
        cmd.CommandText = "Select payee,category from trules1 order by id"

        Dim dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader

        While dr1.Read = True

            ' The rule payee is wrapped in % wildcards, so it matches anywhere in the staged
            ' payee. A rule with an empty payee matches every non-NULL payee still uncategorised,
            ' and any % or _ inside a rule payee acts as a wildcard.
            cmdup.CommandText = "update temptr12 set category=@category where payee like '%' + @payee + '%' and category = ''"
            cmdup.Parameters.Clear()
            cmdup.Parameters.AddWithValue("@category", dr1.GetString(1))
            cmdup.Parameters.AddWithValue("@payee", dr1.GetString(0))

            Try

                cmdup.ExecuteNonQuery()
            Catch ex As Exception
                ' A failing rule is reported and skipped, and the remaining rules still run.
                MsgBox(cmdup.CommandText & vbCrLf & ex.Message)
            End Try

        End While
        dr1.Close()
        con.Close()
        con1.Close()


    End Sub

End Class
