Public Class Convert
End Class
