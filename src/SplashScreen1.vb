''' <summary>
''' Shows the running assembly's version in Label2 while the program starts.
''' </summary>
Public Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
