<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Convert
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(376, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Makes MP3 copies of the selected library tracks at the bitrate chosen, in the folder chosen."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Bitrate:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(85, 52)
        Me.ComboBox1.Size = New System.Drawing.Size(90, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"64", "96", "128", "160", "192", "256", "320"})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 85)
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "To folder:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(85, 82)
        Me.TextBox1.Size = New System.Drawing.Size(210, 22)
        Me.TextBox1.Name = "TextBox1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(300, 80)
        Me.Button1.Size = New System.Drawing.Size(88, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Browse..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 115)
        Me.ProgressBar1.Size = New System.Drawing.Size(376, 18)
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 138)
        Me.Label4.Size = New System.Drawing.Size(376, 20)
        Me.Label4.Name = "Label4"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(200, 165)
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Convert"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(298, 165)
        Me.Button3.Size = New System.Drawing.Size(90, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Close"
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Convert
        '
        Me.ClientSize = New System.Drawing.Size(400, 203)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.Button3
        Me.Name = "Convert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Converter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
