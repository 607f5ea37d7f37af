<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TagEdit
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
        Me.ArtistBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TitleBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.AlbumBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GenreBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.YearBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CommentBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Artist:"
        '
        'ArtistBox
        '
        Me.ArtistBox.Location = New System.Drawing.Point(85, 12)
        Me.ArtistBox.Size = New System.Drawing.Size(300, 22)
        Me.ArtistBox.Name = "ArtistBox"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Title:"
        '
        'TitleBox
        '
        Me.TitleBox.Location = New System.Drawing.Point(85, 42)
        Me.TitleBox.Size = New System.Drawing.Size(300, 22)
        Me.TitleBox.Name = "TitleBox"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Album:"
        '
        'AlbumBox
        '
        Me.AlbumBox.Location = New System.Drawing.Point(85, 72)
        Me.AlbumBox.Size = New System.Drawing.Size(300, 22)
        Me.AlbumBox.Name = "AlbumBox"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Genre:"
        '
        'GenreBox
        '
        Me.GenreBox.Location = New System.Drawing.Point(85, 102)
        Me.GenreBox.Size = New System.Drawing.Size(300, 22)
        Me.GenreBox.Name = "GenreBox"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Year:"
        '
        'YearBox
        '
        Me.YearBox.Location = New System.Drawing.Point(85, 132)
        Me.YearBox.Size = New System.Drawing.Size(300, 22)
        Me.YearBox.Name = "YearBox"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 165)
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Comment:"
        '
        'CommentBox
        '
        Me.CommentBox.Location = New System.Drawing.Point(85, 162)
        Me.CommentBox.Size = New System.Drawing.Size(300, 22)
        Me.CommentBox.Name = "CommentBox"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 195)
        Me.Label7.Size = New System.Drawing.Size(373, 34)
        Me.Label7.Name = "Label7"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(197, 235)
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Save"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(295, 235)
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Cancel"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'TagEdit
        '
        Me.ClientSize = New System.Drawing.Size(400, 275)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CommentBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.YearBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GenreBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.AlbumBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TitleBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ArtistBox)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.Button2
        Me.Name = "TagEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit tags"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ArtistBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TitleBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AlbumBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GenreBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents YearBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CommentBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
