' Compile placeholder: declares only what callers use until the class is written.
Public Class sendmail1
    Public Sub sendmail11(ByVal body As String)
    End Sub
End Class
