Public Class folderprogress

    ''' <summary>Asks the running scan or drop loop to stop.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        SearchCancel = True
    End Sub
End Class
