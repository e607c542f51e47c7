''' <summary>
''' Declares the browser form class; it has no code of its own.
''' </summary>
Public Class BrowserForm

End Class
