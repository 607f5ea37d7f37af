Public Class removedeletedialog

    ''' <summary>Form1 reads the choice from its own DialogResult.</summary>
    Private Sub removedeletedialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.DialogResult = DialogResult
    End Sub
End Class
