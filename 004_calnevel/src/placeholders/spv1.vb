' Compile placeholder: declares only what callers use until the class is written.
Public Class spv1
    Public Sub deletecol1(ByVal id As Integer)
    End Sub
    Public Sub loadtbl1()
    End Sub
End Class
