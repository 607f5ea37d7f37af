<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkSubfolder = New System.Windows.Forms.CheckBox
        Me.chkWatch = New System.Windows.Forms.CheckBox
        Me.chkFade = New System.Windows.Forms.CheckBox
        Me.chkRewind = New System.Windows.Forms.CheckBox
        Me.chkUncheck = New System.Windows.Forms.CheckBox
        Me.chkPlayPlaylist = New System.Windows.Forms.CheckBox
        Me.chkAutoLyrics = New System.Windows.Forms.CheckBox
        Me.chkAutoBio = New System.Windows.Forms.CheckBox
        Me.chkAutoKaraoke = New System.Windows.Forms.CheckBox
        Me.chkAutoBPM = New System.Windows.Forms.CheckBox
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox
        Me.chkPrintHeaders = New System.Windows.Forms.CheckBox
        Me.chkPrintBackground = New System.Windows.Forms.CheckBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Music folder:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(105, 12)
        Me.TextBox1.Size = New System.Drawing.Size(300, 22)
        Me.TextBox1.Name = "TextBox1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(412, 10)
        Me.Button1.Size = New System.Drawing.Size(80, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Browse..."
        '
        'chkSubfolder
        '
        Me.chkSubfolder.Location = New System.Drawing.Point(12, 45)
        Me.chkSubfolder.Size = New System.Drawing.Size(330, 22)
        Me.chkSubfolder.Name = "chkSubfolder"
        Me.chkSubfolder.Text = "Include sub folders when scanning"
        '
        'chkWatch
        '
        Me.chkWatch.Location = New System.Drawing.Point(12, 69)
        Me.chkWatch.Size = New System.Drawing.Size(330, 22)
        Me.chkWatch.Name = "chkWatch"
        Me.chkWatch.Text = "Watch the music folder for new tracks"
        '
        'chkFade
        '
        Me.chkFade.Location = New System.Drawing.Point(12, 93)
        Me.chkFade.Size = New System.Drawing.Size(330, 22)
        Me.chkFade.Name = "chkFade"
        Me.chkFade.Text = "Fade out when changing or stopping tracks (seconds)"
        '
        'chkRewind
        '
        Me.chkRewind.Location = New System.Drawing.Point(12, 117)
        Me.chkRewind.Size = New System.Drawing.Size(330, 22)
        Me.chkRewind.Name = "chkRewind"
        Me.chkRewind.Text = "Previous rewinds the playing track first"
        '
        'chkUncheck
        '
        Me.chkUncheck.Location = New System.Drawing.Point(12, 141)
        Me.chkUncheck.Size = New System.Drawing.Size(330, 22)
        Me.chkUncheck.Name = "chkUncheck"
        Me.chkUncheck.Text = "Uncheck tracks when they are played"
        '
        'chkPlayPlaylist
        '
        Me.chkPlayPlaylist.Location = New System.Drawing.Point(12, 165)
        Me.chkPlayPlaylist.Size = New System.Drawing.Size(330, 22)
        Me.chkPlayPlaylist.Name = "chkPlayPlaylist"
        Me.chkPlayPlaylist.Text = "Play a playlist when it is loaded"
        '
        'chkAutoLyrics
        '
        Me.chkAutoLyrics.Location = New System.Drawing.Point(12, 189)
        Me.chkAutoLyrics.Size = New System.Drawing.Size(330, 22)
        Me.chkAutoLyrics.Name = "chkAutoLyrics"
        Me.chkAutoLyrics.Text = "Show lyrics when the track changes"
        '
        'chkAutoBio
        '
        Me.chkAutoBio.Location = New System.Drawing.Point(12, 213)
        Me.chkAutoBio.Size = New System.Drawing.Size(330, 22)
        Me.chkAutoBio.Name = "chkAutoBio"
        Me.chkAutoBio.Text = "Show biography when the track changes"
        '
        'chkAutoKaraoke
        '
        Me.chkAutoKaraoke.Location = New System.Drawing.Point(12, 237)
        Me.chkAutoKaraoke.Size = New System.Drawing.Size(330, 22)
        Me.chkAutoKaraoke.Name = "chkAutoKaraoke"
        Me.chkAutoKaraoke.Text = "Start karaoke when the track changes"
        '
        'chkAutoBPM
        '
        Me.chkAutoBPM.Location = New System.Drawing.Point(12, 261)
        Me.chkAutoBPM.Size = New System.Drawing.Size(330, 22)
        Me.chkAutoBPM.Name = "chkAutoBPM"
        Me.chkAutoBPM.Text = "Find the BPM of tracks without one"
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.Location = New System.Drawing.Point(12, 285)
        Me.chkAutoUpdate.Size = New System.Drawing.Size(330, 22)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Text = "Check for a new version at start"
        '
        'chkPrintHeaders
        '
        Me.chkPrintHeaders.Location = New System.Drawing.Point(12, 309)
        Me.chkPrintHeaders.Size = New System.Drawing.Size(330, 22)
        Me.chkPrintHeaders.Name = "chkPrintHeaders"
        Me.chkPrintHeaders.Text = "Print and export column headers"
        '
        'chkPrintBackground
        '
        Me.chkPrintBackground.Location = New System.Drawing.Point(12, 333)
        Me.chkPrintBackground.Size = New System.Drawing.Size(330, 22)
        Me.chkPrintBackground.Name = "chkPrintBackground"
        Me.chkPrintBackground.Text = "Print row background colours"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(345, 93)
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 22)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 370)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Double click a track to:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(165, 367)
        Me.ComboBox1.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Play Track", "Edit TAG", "Open Lyrics"})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 398)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Recording input:"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(165, 396)
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 22)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(412, 45)
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Library columns shown:"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Location = New System.Drawing.Point(412, 68)
        Me.CheckedListBox1.Size = New System.Drawing.Size(170, 300)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.CheckOnClick = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 435)
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Backup..."
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(108, 435)
        Me.Button3.Size = New System.Drawing.Size(110, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Check library..."
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(224, 435)
        Me.Button4.Size = New System.Drawing.Size(130, 26)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Check for update"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(412, 435)
        Me.Button5.Size = New System.Drawing.Size(80, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "OK"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(502, 435)
        Me.Button6.Size = New System.Drawing.Size(80, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Cancel"
        Me.Button6.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Options
        '
        Me.ClientSize = New System.Drawing.Size(595, 475)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.chkPrintBackground)
        Me.Controls.Add(Me.chkPrintHeaders)
        Me.Controls.Add(Me.chkAutoUpdate)
        Me.Controls.Add(Me.chkAutoBPM)
        Me.Controls.Add(Me.chkAutoKaraoke)
        Me.Controls.Add(Me.chkAutoBio)
        Me.Controls.Add(Me.chkAutoLyrics)
        Me.Controls.Add(Me.chkPlayPlaylist)
        Me.Controls.Add(Me.chkUncheck)
        Me.Controls.Add(Me.chkRewind)
        Me.Controls.Add(Me.chkFade)
        Me.Controls.Add(Me.chkWatch)
        Me.Controls.Add(Me.chkSubfolder)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.AcceptButton = Me.Button5
        Me.CancelButton = Me.Button6
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkSubfolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkWatch As System.Windows.Forms.CheckBox
    Friend WithEvents chkFade As System.Windows.Forms.CheckBox
    Friend WithEvents chkRewind As System.Windows.Forms.CheckBox
    Friend WithEvents chkUncheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlayPlaylist As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLyrics As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoBio As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoKaraoke As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoBPM As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintBackground As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
