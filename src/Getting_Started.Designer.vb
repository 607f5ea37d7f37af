<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Getting_Started
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(376, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Your library is empty." & vbCrLf & vbCrLf & "Set the folder of your music in Options (toolbar), then press Scan to add its tracks. You can also drag files or folders onto the library."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 140)
        Me.Button1.Size = New System.Drawing.Size(92, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "OK"
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'Getting_Started
        '
        Me.ClientSize = New System.Drawing.Size(400, 178)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.AcceptButton = Me.Button1
        Me.Name = "Getting_Started"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Getting Started"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
