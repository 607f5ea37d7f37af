Public Class Find
End Class
