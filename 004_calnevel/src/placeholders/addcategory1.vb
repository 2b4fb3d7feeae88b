' Compile placeholder: declares only what callers use until the class is written.
Public Class addcategory1
    Inherits System.Windows.Forms.Form
    Public payee1 As String = ""
    Public accounts1 As String = ""
    Public category1 As String = ""
    Public id As Integer
    Friend Button1 As New Button
    Friend ComboBox1 As New ComboBox
End Class
