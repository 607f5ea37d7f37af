Public Class Learn

    Public Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
