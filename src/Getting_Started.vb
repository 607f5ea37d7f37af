''' <summary>
''' Declares a class that defines no fields, methods or handlers of its own.
''' </summary>
Public Class Getting_Started
End Class
