' Compile placeholder: declares only what callers use until the class is written.
Public Class stockr1
    Inherits System.Windows.Forms.Form
End Class
