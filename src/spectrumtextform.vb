''' <summary>Edits the text of the Effect window's scrolling text display.</summary>
Public Class spectrumtextform

    Private Sub spectrumtextform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = My.Settings.spectrumtext
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.spectrumtext = TextBox1.Text
        My.Settings.Save()
        DialogResult = DialogResult.OK
    End Sub
End Class
