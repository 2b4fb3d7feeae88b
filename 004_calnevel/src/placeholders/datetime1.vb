' Compile placeholder: declares only what callers use until the class is written.
Public Class datetime1
    Inherits System.Windows.Forms.Form
    Public DateTimePicker1 As New DateTimePicker
End Class
