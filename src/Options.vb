''' <summary>
''' Edits the settings that the program reads: the music folder, the check box options, the fade
''' time, the double click action, the recording input and the library columns shown. It also
''' opens backup and the library check, and starts the update check.
''' </summary>
Public Class Options

    ''' <summary>Each check box of the form with the setting that it edits.</summary>
    Private Function Checks() As Dictionary(Of CheckBox, String)
        ' A new dictionary is built on each call, pairing each box with its setting name, so Load
        ' and Button5 read and write the same settings; a new option box needs an entry here.
        Return New Dictionary(Of CheckBox, String) From {{chkSubfolder, "subfolder"}, {chkWatch, "watchfolders"}, {chkFade, "fade"}, {chkRewind, "rewind"},
            {chkUncheck, "uncheckwhenplayed"}, {chkPlayPlaylist, "playplaylist"}, {chkAutoLyrics, "autolyrics"}, {chkAutoBio, "autobio"},
            {chkAutoKaraoke, "autoplaykaraoke"}, {chkAutoBPM, "autoBPM"}, {chkAutoUpdate, "autoupdate"}, {chkPrintHeaders, "printheaders"}, {chkPrintBackground, "printbackground"}}
    End Function

    ''' <summary>The library columns that can be shown or hidden.</summary>
    Private Function Columns() As List(Of DataGridViewColumn)
        ' The helper columns are dropped and the rest sorted by display position; Load and Button5
        ' both match list items to columns by index, which holds only while no column is moved or
        ' added in between.
        Return Form1.DataGridView1.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) Not {"seq", "rand", "playlistorder", "karaoketimes"}.Contains(c.DataPropertyName)).OrderBy(Function(c) c.DisplayIndex).ToList()
    End Function

    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = My.Settings.mp3path
        For Each pair As KeyValuePair(Of CheckBox, String) In Checks()
            ' Settings are looked up by name, so a name with no matching setting throws here.
            pair.Key.Checked = CBool(My.Settings.Item(pair.Value))
        Next
        ' The stored fade time is clamped into 0 to 10: a stored 15 shows as 10 and -3 as 0.
        NumericUpDown1.Value = Math.Max(0, Math.Min(10, My.Settings.fadetime))
        ComboBox1.SelectedItem = My.Settings.DClickAction
        ' Values under -1 show as -1; there is no upper bound here.
        NumericUpDown2.Value = Math.Max(-1, My.Settings.recordchannel)
        For Each column As DataGridViewColumn In Columns()
            CheckedListBox1.Items.Add(column.HeaderText, column.Visible)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using d As New FolderBrowserDialog With {.Description = "Choose the folder of your music", .SelectedPath = TextBox1.Text}
            If d.ShowDialog() = DialogResult.OK Then TextBox1.Text = d.SelectedPath
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        backup.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        check.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The check runs when Form1's VersionTimer ticks, and versionsender already holds "prefs"
        ' by then.
        versionsender = "prefs"
        Form1.VersionTimer.Enabled = True
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' An empty folder is accepted; only a non-empty path that does not exist stops the save,
        ' before any setting is changed.
        If TextBox1.Text <> "" AndAlso Not IO.Directory.Exists(TextBox1.Text) Then
            MsgBox("The MP3 folder does not exist.", MsgBoxStyle.Exclamation, "Invalid MP3 folder....")
            Exit Sub
        End If
        My.Settings.mp3path = TextBox1.Text
        For Each pair As KeyValuePair(Of CheckBox, String) In Checks()
            My.Settings.Item(pair.Value) = pair.Key.Checked
        Next
        My.Settings.fadetime = CInt(NumericUpDown1.Value)
        ' With nothing selected, the stored action is kept.
        If ComboBox1.SelectedItem IsNot Nothing Then My.Settings.DClickAction = CStr(ComboBox1.SelectedItem)
        My.Settings.recordchannel = CInt(NumericUpDown2.Value)
        Dim shown As List(Of DataGridViewColumn) = Columns()
        For i As Integer = 0 To shown.Count - 1
            shown(i).Visible = CheckedListBox1.GetItemChecked(i)
        Next
        Try
            ' A failed save only warns; the new values stay in My.Settings for this session, and
            ' the watcher below is still restarted.
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try
        ' Events from the running watcher are turned off before WatchMusicFolder runs with the new
        ' folder settings.
        If Form1.watchfolder IsNot Nothing Then Form1.watchfolder.EnableRaisingEvents = False
        Form1.WatchMusicFolder()
        DialogResult = DialogResult.OK
    End Sub
End Class
