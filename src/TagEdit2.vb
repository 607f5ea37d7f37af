Public Class TagEdit2
End Class
