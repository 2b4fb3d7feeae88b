' Compile placeholder: declares only what callers use until the class is written.
Public Class Class12
End Class
