' Compile placeholder: declares only what callers use until the class is written.
Public Class Class3
    Public Sub install1()
    End Sub
End Class
