Imports System.Data.SqlServerCe

''' <summary>
''' Grids bound through a BindingSource to DataSet1's tables, on shown forms, as under Mono's
''' DataGridView: saved rows show, and a row typed into the new-row line is one row that Save writes.
''' </summary>
Public Class GridTests

    ''' <summary>Types into a cell as the user does: the cell becomes current, is edited and committed.</summary>
    Private Shared Sub Type(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        g.CurrentCell = g.Rows(row).Cells(col)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
    End Sub

    Private Shared Sub AddMember(ByVal name As String, ByVal relationship As String, ByVal born As Date)
        Using con As New SqlCeConnection()
            con.ConnectionString = calnevel.My.MySettings.Default.Test11ConnectionString
            con.Open()
            Dim cmd As New SqlCeCommand()
            cmd.Connection = con
            cmd.CommandText = "insert into tblfam1 (name, relationship, bdate1) values (@n, @r, @b)"
            cmd.Parameters.AddWithValue("@n", name)
            cmd.Parameters.AddWithValue("@r", relationship)
            cmd.Parameters.AddWithValue("@b", born)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub FamilyGridShowsItsSavedRowsAndSavesATypedRow()
        TestDb.Fresh()
        AddMember("Asha", "Self", New Date(1980, 3, 1))
        AddMember("Ravi", "Son", New Date(2010, 3, 1))
        Dim f As New familyall1
        f.Show()
        Dim g As DataGridView = f.DataGridView1
        ' Both saved members, then the empty new-row line.
        Assert.Equal(3, g.Rows.Count)
        Assert.Equal({"Asha", "Ravi"}, {g.Rows(0).Cells(0).Value, g.Rows(1).Cells(0).Value})
        Assert.Null(g.Rows(2).Cells(0).Value)
        Type(g, 2, 0, "Mira")
        Type(g, 2, 1, "Daughter")
        ' The birth date comes from the form's calendar dialog, which sets the cell.
        g.Rows(2).Cells(2).Value = New Date(2015, 5, 1)
        ' The typed row stays where it was typed, with a fresh new-row line under it.
        Assert.Equal(4, g.Rows.Count)
        Assert.Equal({"Mira", "Daughter"}, {g.Rows(2).Cells(0).Value, g.Rows(2).Cells(1).Value})
        f.Button1.PerformClick()
        f.Close()
        Dim again As New familyall1
        again.Show()
        Assert.Equal({"Asha", "Ravi", "Mira"}, again.DataGridView1.Rows.Cast(Of DataGridViewRow)().Take(3).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        Assert.Equal(4, again.DataGridView1.Rows.Count)
        again.Close()
    End Sub

    <Fact>
    Public Sub FirstAccountTypedIntoAnEmptyGridIsOneRow()
        TestDb.Fresh()
        Dim f As New ball1
        f.Show()
        Dim g As DataGridView = f.DataGridView1
        Assert.Equal(1, g.Rows.Count)
        ' The account name is the table's key; typing it, then the number, neither adds a blank row
        ' nor stops on the empty key.
        Type(g, 0, 0, "Savings One")
        Type(g, 0, 1, "12345")
        Assert.Equal(2, g.Rows.Count)
        Assert.Equal({"Savings One", "12345"}, {g.Rows(0).Cells(0).Value, g.Rows(0).Cells(1).Value})
        Assert.Null(g.Rows(1).Cells(0).Value)
        Assert.Equal(1, f.DataSet1.tbalances1.Select("", "", DataViewRowState.Added).Length)
        f.Close()
    End Sub
End Class
