''' <summary>
''' Declares the Form2 window class, which adds no members or behaviour of its own.
''' </summary>
Public Class Form2

End Class
