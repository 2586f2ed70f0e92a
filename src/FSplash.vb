''' <summary>
''' Declares the public class FSplash, whose body here is empty.
''' </summary>
Public Class FSplash

End Class
