''' <summary>
''' Declares the public Splash class, which contributes no members or behavior here.
''' </summary>
Public Class Splash

End Class
