<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BPMForm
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Size = New System.Drawing.Size(280, 90)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Tap"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 110)
        Me.Label1.Size = New System.Drawing.Size(280, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 140)
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Play"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(108, 140)
        Me.Button3.Size = New System.Drawing.Size(90, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Save"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(204, 140)
        Me.Button4.Size = New System.Drawing.Size(88, 26)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Close"
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'BPMForm
        '
        Me.ClientSize = New System.Drawing.Size(305, 178)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.CancelButton = Me.Button4
        Me.KeyPreview = True
        Me.Name = "BPMForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Beats per minute"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
