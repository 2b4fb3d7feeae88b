''' <summary>
''' Splash screen. MDIParent1's Timer1 closes it after five ticks; the layout is in the designer
''' partial.
''' </summary>
Public Class splash1

End Class
