<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class albumart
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Size = New System.Drawing.Size(300, 300)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 318)
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.Name = "Label1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 345)
        Me.Button1.Size = New System.Drawing.Size(95, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Load..."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(115, 345)
        Me.Button2.Size = New System.Drawing.Size(95, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Remove"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(217, 345)
        Me.Button3.Size = New System.Drawing.Size(95, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Close"
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'albumart
        '
        Me.ClientSize = New System.Drawing.Size(325, 383)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.CancelButton = Me.Button3
        Me.Name = "albumart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Album cover art"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
