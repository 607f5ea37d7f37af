Public Class BPMForm
End Class
