''' <summary>
''' date1.load1 constructs this class and uses nothing of the instance; it has no members.
''' </summary>
Public Class Class12
End Class
