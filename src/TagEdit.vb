Public Class TagEdit
End Class
