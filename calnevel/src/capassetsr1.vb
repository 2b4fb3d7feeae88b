''' <summary>
''' Capital asset report: every asset with the totals of the transactions linked to it
''' (tblassetstr1), and below the linked transactions themselves.
''' </summary>
Public Class capassetsr1

    Private Sub capassetsr1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.lite1 = True Then
            MsgBox("This feature is not available in lite edition.", MsgBoxStyle.Information, "Information")
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
        End If
        Try
            Dim db1 As New database1
            ' Left join: an asset with no linked transaction still shows, with zero totals.
            db1.loaddgview1(DataGridView1, "Select tblassets1.name1 as Asset,tblassets1.type1 as [Asset Type],tblassets1.description as Description,coalesce(sum(tblassetstr1.amount),0) as [Total Expense],coalesce(sum(tblassetstr1.credit1),0) as [Total Credit] from tblassets1 left join tblassetstr1 on tblassets1.name1=tblassetstr1.assetname1 group by tblassets1.name1,tblassets1.type1,tblassets1.description order by tblassets1.name1")
            db1.loaddgview1(DataGridView2, "Select assetname1 as Asset,payee as Vendor,date as Date,amount as Expense,credit1 as Credit from tblassetstr1 order by assetname1,date")
        Catch ex As Exception
            MsgBox("Error loading report" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Information")
        End Try
    End Sub
End Class
