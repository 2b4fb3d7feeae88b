' Compile placeholder: declares only what callers use until the class is written.
Public Class qifall1
    Public Function getidcnt1() As Integer
        Return 0
    End Function
End Class
