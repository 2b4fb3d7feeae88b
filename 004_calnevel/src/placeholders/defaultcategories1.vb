' Compile placeholder: declares only what callers use until the class is written.
Public Class defaultcategories1
End Class
