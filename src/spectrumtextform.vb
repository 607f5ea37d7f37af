Public Class spectrumtextform
End Class
