''' <summary>
''' Transactions > Import Online Transactions. Statements downloaded from online banking are
''' imported into the chosen account, each by its own format: ofx/qfx through ofxmall1 and qif
''' through qifmall1.
''' </summary>
Public Class transimport

    Private Sub transimport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ofxmall1.loadaccounts1(ComboBox1)
    End Sub

    ''' <summary>
    ''' Returns one message line per file, built from the importer's own result text. The extension
    ''' is matched in lower case, so ".OFX" is treated like ".ofx". An empty account returns before
    ''' any file is read. An empty list leaves msg1 empty, which turns into the prompt to add
    ''' statements. Each file gets its own importer form, which is disposed after that file.
    ''' </summary>
    Public Function import1(ByVal files1 As IEnumerable(Of String), ByVal account1 As String) As String
        If account1 = "" Then Return "Please select an account."
        Dim msg1 As String = ""
        For Each file1 As String In files1
            Select Case System.IO.Path.GetExtension(file1).ToLower
                Case ".ofx", ".qfx"
                    Dim f1 As New ofxmall1
                    msg1 &= System.IO.Path.GetFileName(file1) & ": " & f1.import1(file1, account1) & vbCrLf
                    f1.Dispose()
                Case ".qif"
                    Dim f2 As New qifmall1
                    msg1 &= System.IO.Path.GetFileName(file1) & ": " & f2.import1(file1, account1) & vbCrLf
                    f2.Dispose()
                Case Else
                    msg1 &= "Could not process " & file1 & ". Invalid format." & vbCrLf
            End Select
        Next
        If msg1 = "" Then Return "Please add the downloaded statements."
        Return msg1
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' New picks are added to the list, so several dialogs can build one batch.
            ListBox1.Items.AddRange(OpenFileDialog1.FileNames)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim msg1 As String = import1(ListBox1.Items.Cast(Of String)(), ComboBox1.Text)
        Me.Cursor = Cursors.Default
        ' The list is kept when no account was chosen, so the same files can be imported once an
        ' account is picked.
        If ComboBox1.Text <> "" Then ListBox1.Items.Clear()
        MsgBox(msg1, MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
