''' <summary>
''' When loaded, fills DataSet1's tbalances1 table through Tbalances1TableAdapter.
''' </summary>
Public Class ball1_old

    Private Sub ball1_old_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tbalances1TableAdapter.Fill(Me.DataSet1.tbalances1)

    End Sub
End Class
