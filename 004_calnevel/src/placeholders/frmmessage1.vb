' Compile placeholder: declares only what callers use until the class is written.
Public Class frmmessage1
    Inherits System.Windows.Forms.Form
    Public title1 As String = ""
    Public b1 As String = ""
    Public b2 As String = ""
    Public l1 As String = ""
    Public Sub settext1()
    End Sub
End Class
