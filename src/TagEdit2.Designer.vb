<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TagEdit2
    Inherits TagEdit

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TagEdit2
        '
        Me.Name = "TagEdit2"
        Me.Text = "Edit the tag of the file"
        Me.ResumeLayout(False)

    End Sub
End Class
