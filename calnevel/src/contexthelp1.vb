''' <summary>
''' Declares the class with no fields, methods or behavior in this body.
''' </summary>
Public Class contexthelp1

End Class
