' Compile placeholder: declares only what callers use until the class is written.
Public Class savep1
    Public Sub loadcategory1(ByVal profile As String)
    End Sub
    Public Sub loadrules1(ByVal profile As String)
    End Sub
    Public Sub loadtax1(ByVal profile As String)
    End Sub
    Public Sub loadtaxr1(ByVal profile As String)
    End Sub
    Public Sub loadtr1(ByVal profile As String)
    End Sub
    Public Sub loadtr11(ByVal profile As String)
    End Sub
    Public Sub closecon1()
    End Sub
End Class
