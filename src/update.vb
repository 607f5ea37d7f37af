Public Class update
End Class
