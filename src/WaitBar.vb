''' <summary>
''' Declares a public class whose body here defines no state or behavior.
''' </summary>
Public Class WaitBar

End Class
