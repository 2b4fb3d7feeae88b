' Compile placeholder: declares only what callers use until the class is written.
Public Class importtr1
    Inherits System.Windows.Forms.Form
End Class
