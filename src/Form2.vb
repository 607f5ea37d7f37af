''' <summary>
''' The lyrics (RichTextBox1) and biography (RichTextBox2) of the playing track, shown in Form1's
''' library panel. Karaoke selects the line whose time in the track's karaoketimes (one time a
''' line, in seconds) has come; auto-scroll moves through the lyrics evenly over the track.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Set by resynclyrics once the last karaoke time is reached; Form1 clears it on rewind.
    ''' </summary>
    Public endreached As Boolean
    ''' <summary>
    ''' While True, the next resynclyrics first scrolls the lyrics to the top, then clears it.
    ''' </summary>
    Public firsttime As Boolean

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RichTextBox1.Font = My.Settings.lyricsfont
        RichTextBox1.ForeColor = My.Settings.lyricscolor
        RichTextBox1.BackColor = My.Settings.lyricsbackcolor
        RichTextBox2.Font = My.Settings.biofont
        RichTextBox2.ForeColor = My.Settings.biocolor
        RichTextBox2.BackColor = My.Settings.biobackcolor
        ' The button handlers, which ignore sender and e, fill both panes on load.
        ToolStripButton1_Click(Nothing, Nothing)
        BioToolStripButtonGet_Click(Nothing, Nothing)
    End Sub

    ''' <summary>The library row of the playing track, else the current row.</summary>
    Private Function TrackRow() As DataGridViewRow
        Dim grid As DataGridView = Form1.DataGridView1
        ' Prefers the playing row, then the current cell's row, else Nothing.
        Return If(PlayingRow(), If(grid.CurrentCell Is Nothing, Nothing, grid.Rows(grid.CurrentCell.RowIndex)))
    End Function

    Private Function TrackName() As String
        Dim row As DataGridViewRow = TrackRow()
        Return If(row Is Nothing, "", row.Cells("ArtistDataGridViewTextBoxColumn").Value & " - " & row.Cells("TitleDataGridViewTextBoxColumn").Value)
    End Function

    ''' <summary>The text of the track's cell; "" where it is empty.</summary>
    Private Function TrackText(ByVal column As String) As String
        Dim row As DataGridViewRow = TrackRow()
        ' Appending "" turns a DBNull or Nothing cell into an empty string.
        Return If(row Is Nothing, "", row.Cells(column).Value & "")
    End Function

    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' savedlyrics is shared with Form1, so this replaces what Form1 kept.
        savedlyrics = TrackText("lyrics")
        RichTextBox1.Text = savedlyrics
        ToolStripLabel1.Text = If(savedlyrics = "", "No lyrics for ", "Lyrics: ") & TrackName()
    End Sub

    Public Sub BioToolStripButtonGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BioToolStripButtonGet.Click
        savedbio = TrackText("bio")
        RichTextBox2.Text = savedbio
        BioToolStripLabel.Text = If(savedbio = "", "No biography for ", "Biography: ") & TrackName()
    End Sub

    ''' <summary>Edits go back to the track's row, which SaveLibrary stores.</summary>
    Private Sub RichTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged, RichTextBox2.TextChanged
        ' Focus tells typing apart from text set by code, so loads made while neither box has
        ' focus are not written back.
        If Not (RichTextBox1.Focused OrElse RichTextBox2.Focused) Then Exit Sub
        Dim row As DataGridViewRow = TrackRow()
        If row Is Nothing Then Exit Sub
        If sender Is RichTextBox1 Then
            savedlyrics = RichTextBox1.Text
            row.Cells("lyrics").Value = savedlyrics
        Else
            savedbio = RichTextBox2.Text
            row.Cells("bio").Value = savedbio
        End If
    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click
        ' Checked collapses the library panel, centres the lyrics and maximises Form1; unchecked
        ' undoes each.
        SplitContainer1.Panel2Collapsed = FullScreenToolStripMenuItem.Checked
        ' Alignment applies to the selection, so all text is selected, then deselected.
        RichTextBox1.SelectAll()
        RichTextBox1.SelectionAlignment = If(FullScreenToolStripMenuItem.Checked, HorizontalAlignment.Center, HorizontalAlignment.Left)
        RichTextBox1.DeselectAll()
        Form1.WindowState = If(FullScreenToolStripMenuItem.Checked, FormWindowState.Maximized, FormWindowState.Normal)
    End Sub

    Public Sub KaraokeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaraokeToolStripMenuItem.Click
        ' The handler toggles its own check, so Form1 sets Checked to False before calling it to
        ' force karaoke on.
        KaraokeToolStripMenuItem.Checked = Not KaraokeToolStripMenuItem.Checked
        ' Arms only while the stream plays; otherwise it disarms even if the item stays checked.
        If KaraokeToolStripMenuItem.Checked AndAlso Un4seen.Bass.Bass.BASS_ChannelIsActive(Stream) = Un4seen.Bass.BASSActive.BASS_ACTIVE_PLAYING Then
            Label16.Text = "Lyrics Karaoke - Enabled"
            RichTextBox1.ReadOnly = True
            firsttime = True
            endreached = False
            LyricsSelectTimer.Enabled = True
            resynclyrics()
        Else
            Label16.Text = ""
            RichTextBox1.ReadOnly = False
            LyricsSelectTimer.Enabled = False
        End If
    End Sub

    Public Sub AutoScrollToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoScrollToolStripMenuItem.Click
        AutoScrollToolStripMenuItem.Checked = Not AutoScrollToolStripMenuItem.Checked
        ' The interval is set first; domyscroll then runs the timer only when checked and playing.
        calcscrollposition()
        domyscroll()
    End Sub

    ''' <summary>The time each line of the lyrics has on screen: the track's length over the
    ''' number of lines, in milliseconds.</summary>
    Public Sub calcscrollposition()
        ' Example: 240 s over 60 lines gives 4000 ms a line; Math.Max keeps Interval at least 1,
        ' as Timer requires.
        Dim seconds As Double = Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(Stream, Un4seen.Bass.Bass.BASS_ChannelGetLength(Stream))
        ' On a length error or empty lyrics the previous interval stays.
        If seconds <= 0 OrElse RichTextBox1.Lines.Length = 0 Then Exit Sub
        myscrollintervaltime = Math.Max(1, CInt(seconds * 1000 / RichTextBox1.Lines.Length))
        ScrollTimer.Interval = myscrollintervaltime
    End Sub

    ''' <summary>Shows the line that the playing position has reached and scrolls on from there
    ''' while auto-scroll is on.</summary>
    Public Sub domyscroll()
        ' Each tick comes back here, so the timer stops itself once auto-scroll is cleared or
        ' playback halts.
        ScrollTimer.Enabled = AutoScrollToolStripMenuItem.Checked AndAlso Un4seen.Bass.Bass.BASS_ChannelIsActive(Stream) = Un4seen.Bass.BASSActive.BASS_ACTIVE_PLAYING
        If Not ScrollTimer.Enabled OrElse myscrollintervaltime <= 0 OrElse RichTextBox1.Lines.Length = 0 Then Exit Sub
        Dim seconds As Double = Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(Stream, Un4seen.Bass.Bass.BASS_ChannelGetPosition(Stream))
        ShowLine(Math.Min(RichTextBox1.Lines.Length - 1, CInt(Math.Floor(seconds * 1000 / myscrollintervaltime))), False)
    End Sub

    Private Sub ScrollTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollTimer.Tick
        domyscroll()
    End Sub

    ''' <summary>Selects the line whose karaoke time has come at the playing position; past the
    ''' last time, endreached is set.</summary>
    Public Sub resynclyrics()
        Dim row As DataGridViewRow = TrackRow()
        ' Without a row or stored times, nothing changes, endreached included.
        If row Is Nothing OrElse IsDBNull(row.Cells("karaoketimes").Value) OrElse row.Cells("karaoketimes").Value Is Nothing Then Exit Sub
        Dim times As New List(Of Double)
        ' One time a line, as Learn writes them; blank lines are dropped and unparsable ones
        ' skipped.
        For Each line As String In CStr(row.Cells("karaoketimes").Value).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim time As Double
            ' Invariant culture reads Learn's "0.00" form, such as 12.50, under any local decimal
            ' separator.
            If Double.TryParse(line.Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, time) Then times.Add(time)
        Next
        Dim seconds As Double = Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(Stream, Un4seen.Bass.Bass.BASS_ChannelGetPosition(Stream))
        ' The last time not after the position wins. Example: times 0.00, 5.20 and 9.80 at 7 s
        ' give index 1; before the first time it is -1 and nothing is selected.
        Dim reached As Integer = times.FindLastIndex(Function(t) t <= seconds)
        If firsttime Then
            RichTextBox1.Select(0, 0)
            RichTextBox1.ScrollToCaret()
            firsttime = False
        End If
        If reached >= 0 AndAlso reached < RichTextBox1.Lines.Length Then ShowLine(reached, True)
        ' An empty list also sets it, since -1 equals Count - 1.
        endreached = reached = times.Count - 1
    End Sub

    Private Sub LyricsSelectTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LyricsSelectTimer.Tick
        resynclyrics()
    End Sub

    Private Sub ShowLine(ByVal line As Integer, ByVal selectIt As Boolean)
        Dim start As Integer = RichTextBox1.GetFirstCharIndexFromLine(line)
        ' A negative start means no such line, so nothing moves.
        If start < 0 Then Exit Sub
        ' Karaoke highlights the whole line; auto-scroll only moves the caret to its start.
        RichTextBox1.Select(start, If(selectIt, RichTextBox1.Lines(line).Length, 0))
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub LearnToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LearnToolStripMenuItem.Click
        If LearnToolStripMenuItem.Checked Then
            ' The text is set before Show because Learn_Load runs when Show loads the form and
            ' counts these lines.
            Learn.RichTextBox1.Text = RichTextBox1.Text
            Learn.Show()
        Else
            Learn.Close()
        End If
    End Sub

    ''' <summary>Opens the font and colour dialog for one pane and keeps its choice.</summary>
    Private Sub FontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LyricsFontToolStripMenuItem.Click, BiographyFontToolStripMenuItem.Click
        ' One dialog serves both panes; only its title depends on the clicked item.
        fontcolordialog.Text = If(sender Is LyricsFontToolStripMenuItem, "Lyrics font", "Biography font")
        fontcolordialog.ShowDialog()
        fontcolordialog.Dispose()
        ' Both panes are saved whichever was chosen, from whatever the dialog left in the boxes.
        My.Settings.lyricsfont = RichTextBox1.Font
        My.Settings.lyricscolor = RichTextBox1.ForeColor
        My.Settings.lyricsbackcolor = RichTextBox1.BackColor
        My.Settings.biofont = RichTextBox2.Font
        My.Settings.biocolor = RichTextBox2.ForeColor
        My.Settings.biobackcolor = RichTextBox2.BackColor
        My.Settings.Save()
    End Sub
End Class
