' Compile placeholder: declares only what callers use until the class is written.
Public Class WF
    Public Sub New(ByVal username As String, ByVal password As String, ByVal acctid As String, ByVal accounts As String, ByVal type1 As String)
    End Sub
End Class
