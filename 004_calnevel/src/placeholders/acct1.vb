' Compile placeholder: declares only what callers use until the class is written.
Public Class acct1
    Public Sub deletecolact1(ByVal name As String)
    End Sub
End Class
