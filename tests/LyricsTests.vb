Imports Un4seen.Bass

''' <summary>
''' Each test starts from PlayingWithLyrics and reads Form2 through its My.Forms default instance.
''' The first test checks that this instance is the control placed in the main window's Panel2, so
''' every later check on view reads that same hosted form.
''' </summary>
Public Class LyricsTests

    ''' <summary>
    ''' The three lines are joined with bare LF. The asserts replace the box's CRLF with LF before
    ''' comparing, so either line ending in the box passes.
    ''' </summary>
    Private Const Lyrics As String = "My my" & vbLf & "At Waterloo" & vbLf & "Napoleon did surrender"

    ''' <summary>A playing track with lyrics, karaoke times and a biography, then one without, and
    ''' the lyrics view opened with the L key.</summary>
    Private Shared Function PlayingWithLyrics() As Form1
        Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
        ' Only row 0 gets lyrics, a biography and karaoke times. Row 1 is left without them, and
        ' the next-track tests rely on that empty second row.
        main.DataGridView1.Item("lyrics", 0).Value = Lyrics
        main.DataGridView1.Item("bio", 0).Value = "A Swedish group."
        ' There is one time per lyric line, separated by CRLF. The karaoke test expects the first
        ' line to be selected at once and the second after Ui.Wait(800), which falls between the
        ' second and third stored times.
        main.DataGridView1.Item("karaoketimes", 0).Value = "0.00" & vbCrLf & "0.60" & vbCrLf & "1.20"
        ' Play starts before the key press, so the view opens on the track that is playing, and
        ' its label names that track.
        main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
        ' The L-key handler is called with the grid as sender. The same call a second time swaps
        ' the grid back, as the first test checks.
        Ui.CallPrivate(main, "DataGridView1_KeyPress", main.DataGridView1, New KeyPressEventArgs("l"c))
        Return main
    End Function

    ''' <summary>
    ''' Karaoke is expected to mark the current line by selecting it in RichTextBox1, so the
    ''' selected text is how the tests see which line is current.
    ''' </summary>
    Private Shared Function SelectedLine() As String
        Return Global.mp3player.My.Forms.Form2.RichTextBox1.SelectedText
    End Function

    <Fact>
    Public Sub LShowsLyricsAndBiographyAndLAgainBringsTheLibraryBack()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   ' The view is placed inside the main window's second panel rather than shown as
                   ' a window of its own.
                   Assert.True(main.SplitContainer1.Panel2.Controls.Contains(view))
                   Assert.Equal(Lyrics, view.RichTextBox1.Text.Replace(vbCrLf, vbLf))
                   Assert.Equal("A Swedish group.", view.RichTextBox2.Text)
                   Assert.Equal("Lyrics: Abba - Waterloo", view.ToolStripLabel1.Text)
                   ' A second L press toggles back, and the grid must be in Panel2 again.
                   Ui.CallPrivate(main, "DataGridView1_KeyPress", main.DataGridView1, New KeyPressEventArgs("l"c))
                   Assert.True(main.SplitContainer1.Panel2.Controls.Contains(main.DataGridView1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewShowsNoLyricsForATrackWithoutThemAfterOneWithThem()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   ' Next moves to row 1, which has no lyrics or biography. The reload and bio
                   ' buttons are then pressed, and both boxes must come back empty instead of
                   ' keeping the previous track's text.
                   main.ToolStripButton2_Click(Nothing, EventArgs.Empty)
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   view.ToolStripButton1_Click(Nothing, EventArgs.Empty)
                   view.BioToolStripButtonGet_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("", view.RichTextBox1.Text & view.RichTextBox2.Text)
                   Assert.Equal("No lyrics for Abba - Waterloo", view.ToolStripLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditedLyricsAreSavedWithTheTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   ' The box is focused and then its text replaced. SaveLibrary must carry that
                   ' text into row 0's lyrics column in the database.
                   view.RichTextBox1.Focus()
                   view.RichTextBox1.Text = "New words"
                   main.SaveLibrary()
                   Dim stored As New musicDataSet
                   ' A fresh data set filled by the table adapter reads what was actually written,
                   ' not the grid's in-memory copy.
                   Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
                   Assert.Equal("New words", stored.Table1.Rows(0)("lyrics"))
               End Sub)
    End Sub

    <Fact>
    Public Sub FontDialogDefaultsAreAppliedAndKept()
        ' These settings are applied before the view opens. The box therefore starts at 20 points,
        ' and the dialog label reads "Bold Italic" for this style.
        Global.mp3player.My.Settings.lyricsfont = New Font("Microsoft Sans Serif", 20, FontStyle.Bold Or FontStyle.Italic)
        Global.mp3player.My.Settings.lyricscolor = Color.Red
        Ui.Run(Sub()
                   PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   Assert.Equal(20.0F, view.RichTextBox1.Font.Size)
                   Dim style As String = Nothing
                   ' If(style, …) keeps the first non-Nothing value and does not evaluate its
                   ' second part after that, so later calls cannot overwrite the label text
                   ' captured first.
                   Ui.Inspect = Sub(f) style = If(style, DirectCast(f, fontcolordialog).Label8.Text)
                   Ui.Answers.Enqueue("Defaults")
                   Ui.Answers.Enqueue("OK")
                   view.LyricsFontToolStripMenuItem.PerformClick()
                   Assert.Equal("Bold Italic", style)
                   ' After Defaults and OK, the box must be 12 points with yellow text.
                   Assert.Equal(12.0F, view.RichTextBox1.Font.Size)
                   Assert.Equal(Color.Yellow.ToArgb(), view.RichTextBox1.ForeColor.ToArgb())
               End Sub)
        ' Reload rereads the persisted settings, so these asserts prove the defaults were saved
        ' and not just applied in memory.
        Global.mp3player.My.Settings.Reload()
        Assert.Equal(12.0F, Global.mp3player.My.Settings.lyricsfont.Size)
        Assert.Equal(Color.Yellow.ToArgb(), Global.mp3player.My.Settings.lyricscolor.ToArgb())
    End Sub

    <Fact>
    Public Sub KaraokeSelectsTheLinesAsTheTrackPlaysAndFollowsASeek()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   ' Turning karaoke on must select the first line at once, and later selections
                   ' follow the stored times.
                   view.KaraokeToolStripMenuItem.PerformClick()
                   Assert.Equal("Lyrics Karaoke - Enabled", view.Label16.Text)
                   Assert.Equal("My my", SelectedLine())
                   Ui.Wait(800)
                   Assert.Equal("At Waterloo", SelectedLine())
                   Dim bar As ProgressBar = Global.mp3player.Module1.MyProgressBar
                   ' A left click at 80% of the bar's width is a seek. The selection must jump
                   ' straight to the last line, and endreached must be set.
                   main.MyProgressBar_mousedown(bar, New MouseEventArgs(MouseButtons.Left, 1, CInt(bar.Width * 0.8), 1, 0))
                   Assert.Equal("Napoleon did surrender", SelectedLine())
                   Assert.True(view.endreached)
                   ' rewind is switched on only around the Previous press and is restored in
                   ' Finally, because My.Settings is shared with later tests. With rewind on, the
                   ' selection must return to position 0.
                   Global.mp3player.My.Settings.rewind = True
                   Try
                       main.ToolStripButton4_Click(Nothing, EventArgs.Empty)
                   Finally
                       Global.mp3player.My.Settings.rewind = False
                   End Try
                   Assert.Equal(0, view.RichTextBox1.SelectionStart)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutomaticKaraokeStartsWhenTheTrackChanges()
        ' The setting is changed outside Ui.Run and reset in Finally, so a failing assert cannot
        ' leave it on for other tests.
        Global.mp3player.My.Settings.autoplaykaraoke = True
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = PlayingWithLyrics()
                       ' Changing track is what must switch karaoke on. The menu check and the
                       ' label are read after Next, not right after the view opens.
                       main.ToolStripButton2_Click(Nothing, EventArgs.Empty)
                       Dim view As Form2 = Global.mp3player.My.Forms.Form2
                       Assert.True(view.KaraokeToolStripMenuItem.Checked)
                       Assert.Equal("Lyrics Karaoke - Enabled", view.Label16.Text)
                   End Sub)
        Finally
            Global.mp3player.My.Settings.autoplaykaraoke = False
        End Try
    End Sub

    <Fact>
    Public Sub AutoScrollAndFullScreen()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   ' Auto scroll must enable ScrollTimer. The interval is checked against a range
                   ' (690 to 740) rather than one exact value.
                   view.AutoScrollToolStripMenuItem.PerformClick()
                   Assert.True(view.ScrollTimer.Enabled)
                   Assert.InRange(Global.mp3player.Module1.myscrollintervaltime, 690, 740)
                   ' Full screen must collapse the view's second panel. The caret is then put at
                   ' the start so that SelectionAlignment reports the first line's alignment,
                   ' which is expected to be centred.
                   view.FullScreenToolStripMenuItem.PerformClick()
                   Assert.True(view.SplitContainer1.Panel2Collapsed)
                   view.RichTextBox1.Select(0, 0)
                   Assert.Equal(HorizontalAlignment.Center, view.RichTextBox1.SelectionAlignment)
               End Sub)
    End Sub

    <Fact>
    Public Sub LearnRecordsTimesThatAreSavedWithTheTrack()
        Ui.Run(Sub()
                   PlayingWithLyrics()
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   ' Learn must open with the same three lyric lines. Two marks are made around a
                   ' 500 wait and then saved.
                   view.LearnToolStripMenuItem.PerformClick()
                   Dim teacher As Learn = Global.mp3player.My.Forms.Learn
                   Assert.Equal(Lyrics, teacher.RichTextBox1.Text.Replace(vbCrLf, vbLf))
                   teacher.MarkToolStripButton.PerformClick()
                   Ui.Wait(500)
                   teacher.MarkToolStripButton.PerformClick()
                   teacher.SaveToolStripButton.PerformClick()
               End Sub)
        ' This check runs after Ui.Run on a fresh fill of the table, so it sees what Save wrote.
        Dim stored As New musicDataSet
        Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
        ' Times are stored separated by CRLF. Two marks give two entries whose difference must lie
        ' between 0.4 and 0.8, and the invariant culture parses a decimal point whatever the
        ' machine's culture is.
        Dim times() As String = CStr(stored.Table1.Rows(0)("karaoketimes")).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(2, times.Length)
        Assert.InRange(Double.Parse(times(1), Globalization.CultureInfo.InvariantCulture) - Double.Parse(times(0), Globalization.CultureInfo.InvariantCulture), 0.4, 0.8)
        Assert.True(CBool(stored.Table1.Rows(0)("karaoke")))
    End Sub

    <Fact>
    Public Sub LearnSavesToItsOwnTrackWhenPlayNextMovesOn()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   ' With Play Next, the track ends during the 2800 wait while Learn is open. The
                   ' karaoke flag must land on row 0, and row 1's lyrics must stay DBNull.
                   main.ToolStripComboBox1.SelectedItem = "Play Next"
                   Global.mp3player.My.Forms.Form2.LearnToolStripMenuItem.PerformClick()
                   Global.mp3player.My.Forms.Learn.MarkToolStripButton.PerformClick()
                   Ui.Wait(2800)
                   Assert.EndsWith("b.mp3", Global.mp3player.Module1.TrackPlaying)
                   Assert.True(CBool(main.DataGridView1.Item("karaoke", 0).Value))
                   Assert.True(IsDBNull(main.DataGridView1.Item("lyrics", 1).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingLearnKeepsTheLyricsAtTheTracksEnd()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithLyrics()
                   ' With Play Once and Learn closed early, reaching the track's end must leave
                   ' row 0's lyrics unchanged.
                   main.ToolStripComboBox1.SelectedItem = "Play Once"
                   Dim view As Form2 = Global.mp3player.My.Forms.Form2
                   view.LearnToolStripMenuItem.PerformClick()
                   Global.mp3player.My.Forms.Learn.Close()
                   view.RichTextBox1.Focus()
                   Ui.Wait(2800)
                   Assert.Equal(Lyrics, main.DataGridView1.Item("lyrics", 0).Value)
               End Sub)
    End Sub
End Class
