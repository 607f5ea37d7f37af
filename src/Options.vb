Public Class Options
End Class
