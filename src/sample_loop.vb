Public Class sample_loop

    Public Sub Get_BPM(ByVal caller As String)
    End Sub
End Class
