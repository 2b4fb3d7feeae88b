''' <summary>
''' Two-button message. The caller sets title1, l1 (message), b1 and b2 (captions) and calls
''' settext1 before ShowDialog, which returns Yes for the first button and No for the second.
''' Closing the window any other way returns Cancel.
''' </summary>
Public Class frmmessage1
    Public title1 As String = ""
    Public b1 As String = ""
    Public b2 As String = ""
    Public l1 As String = ""

    Public Sub settext1()
        Me.Text = title1
        Label1.Text = l1
        Button1.Text = b1
        Button2.Text = b2
    End Sub
End Class
