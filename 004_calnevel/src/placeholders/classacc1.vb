' Compile placeholder: declares only what callers use until the class is written.
Public Class classacc1
    Public Sub loadaccounts()
    End Sub
End Class
