Public Class albumart
End Class
