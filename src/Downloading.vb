''' <summary>
''' Declares a class with no members or handlers of its own.
''' </summary>
Public Class Downloading

End Class
