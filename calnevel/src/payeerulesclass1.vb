' Applies payee renaming rules: each tblprules1 row gives a payee fragment and a new name, and
' every tr1 row whose payee contains the fragment is set to the new name. Rules run in reader
' order, so a later rule can rename rows an earlier rule changed.
Imports System.Data.SqlServerCe
Public Class payeerulesclass1
    Sub checkpayee1()
        Using con1 As New SqlCeConnection
            con1.ConnectionString = My.Settings.Test11ConnectionString
            con1.Open()
            Dim cmd2 As New SqlCeCommand
            cmd2.Connection = con1
            cmd2.CommandText = "Select payee,renameto from tblprules1"
            Dim dr As SqlCeDataReader
            dr = cmd2.ExecuteReader
            Dim db1 As New database1
            Dim sql1 As String
            While dr.Read
                ' Doubling single quotes keeps names like O'Neil inside the SQL literals; with %
                ' on both sides, a fragment "Shell" matches "Shell Oil 123".
                sql1 = "Update tr1 set payee='" & dr.GetString(1).Replace("'", "''") & "' where payee like '%" & dr.GetString(0).Replace("'", "''") & "%'"
                db1.insertdata1(sql1)
            End While
            dr.Close()
            con1.Close()
        End Using
    End Sub
End Class
