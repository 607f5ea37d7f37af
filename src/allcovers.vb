''' <summary>
''' A form class with no members or handlers of its own here.
''' </summary>
Public Class allcovers
End Class
