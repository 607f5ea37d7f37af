<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class removedeletedialog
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
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(376, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Remove the selected tracks from the library?"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 44)
        Me.Button1.Size = New System.Drawing.Size(120, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Remove from library"
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Yes
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(140, 44)
        Me.Button2.Size = New System.Drawing.Size(140, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Remove and delete file"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.No
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(288, 44)
        Me.Button3.Size = New System.Drawing.Size(100, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Cancel"
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'removedeletedialog
        '
        Me.ClientSize = New System.Drawing.Size(400, 82)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.Button3
        Me.Name = "removedeletedialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Remove tracks..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
