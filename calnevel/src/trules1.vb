''' <summary>
''' On load, fills the dataset's trules1 table through its table adapter.
''' </summary>
Public Class trules1

    Private Sub trules1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Trules1TableAdapter.Fill(Me.DataSet1.trules1)

    End Sub


End Class
