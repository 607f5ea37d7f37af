''' <summary>Says that a newer version than this one is out.</summary>
Public Class update

    Private Sub update_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label1.Text = "Version " & versxml1 & "." & versxml2 & "." & versxml3 & "." & versxml4 & " of MP3 Library Player is available." & vbCrLf & "You have version " & My.Application.Info.Version.ToString & "."
    End Sub
End Class
