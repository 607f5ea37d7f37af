Imports Un4seen.Bass

Public Class DialogTests

    ''' <summary>
    ''' Reads the tag straight from the track's file rather than from the grid, so the assertions
    ''' see what was written to disk. The path is the filepath cell, which ends with a directory
    ''' separator, joined to the file name cell.
    ''' </summary>
    Private Shared Function Tag(ByVal main As Form1, ByVal row As Integer) As TagLib.Tag
        Using file As TagLib.File = TagLib.File.Create(main.DataGridView1.Item("filepath", row).Value & main.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", row).Value)
            Return file.Tag
        End Using
    End Function

    <Fact>
    Public Sub GettingStartedShowsOnAnEmptyLibrary()
        ' Each test body runs inside Ui.Run on the shared UI thread. There a timer answers or
        ' closes any modal dialog and records its title and text in Ui.Dialogs.
        Ui.Run(Sub()
                   ' Dialogs is shared by all tests, so it is emptied first; otherwise a message
                   ' left by an earlier test could satisfy the assertion.
                   Ui.Dialogs.Clear()
                   Program.Start()
                   ' Entries have the form "title: text", so StartsWith checks the title and
                   ' Contains checks the body.
                   Assert.Contains(Ui.Dialogs, Function(d) d.StartsWith("Getting Started: ") AndAlso d.Contains("Your library is empty."))
               End Sub)
    End Sub

    <Fact>
    Public Sub FindSelectsTheNextMatchingTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   ' The Find window opens without blocking, which is why its controls can be
                   ' driven directly and Visible is true.
                   Ui.CallPrivate(main, "ToolStripButton5_Click", Nothing, EventArgs.Empty)
                   Dim finder As Find = Global.mp3player.My.Forms.Find
                   Assert.True(finder.Visible)
                   ' Upper-case text is searched against the lower-case file name c.mp3, which
                   ' shows the search ignores case.
                   finder.TextBox1.Text = "C.MP3"
                   finder.Button1.PerformClick()
                   ' StartWithTracks sorts the grid by file name, so c.mp3 is the third row, at
                   ' index 2.
                   Assert.Equal(2, main.DataGridView1.CurrentCell.RowIndex)
                   finder.TextBox1.Text = "nothing like it"
                   finder.Button1.PerformClick()
                   ' When nothing matches, the label quotes the search text instead of a dialog
                   ' opening.
                   Assert.Equal("""nothing like it"" not found", finder.Label2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsEditTheMusicFolderAndRefuseAMissingOne()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' GetTempPath ends with a separator. Trimming it lets the assertion compare
                   ' exactly against the text typed into the dialog.
                   Dim folder As String = IO.Path.GetTempPath().TrimEnd(IO.Path.DirectorySeparatorChar)
                   ' The answer "text|OK" makes the dialog closer type the folder into the
                   ' dialog's topmost text box and then press OK.
                   Program.FromOptions(main, "/no/such/folder|OK")
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("The MP3 folder does not exist."))
                   Assert.NotEqual("/no/such/folder", Global.mp3player.My.Settings.mp3path)
                   Program.FromOptions(main, folder & "|OK")
                   ' Reload rereads the saved settings and drops in-memory values, so the
                   ' assertion proves the folder was saved and not only assigned.
                   Global.mp3player.My.Settings.Reload()
                   Assert.Equal(folder, Global.mp3player.My.Settings.mp3path)
               End Sub)
    End Sub

    <Fact>
    Public Sub SpectrumTextIsKept()
        Ui.Run(Sub()
                   ' ShowDialog blocks until the closer answers it, so the answer must be queued
                   ' beforehand.
                   Ui.Answers.Enqueue("Hello from the player|OK")
                   Global.mp3player.My.Forms.spectrumtextform.ShowDialog()
                   Assert.Equal("Hello from the player", Global.mp3player.My.Settings.spectrumtext)
               End Sub)
    End Sub

    <Fact>
    Public Sub TagEditWritesTheChangedFieldToEverySelectedTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   ' StartWithTracks made row 0 current, which selects it. Clearing first leaves
                   ' exactly rows 0 and 1 selected.
                   main.DataGridView1.ClearSelection()
                   main.DataGridView1.Rows(0).Selected = True
                   main.DataGridView1.Rows(1).Selected = True
                   Ui.Answers.Enqueue("Queen|Save")
                   Ui.CallPrivate(main, "ToolStripButton8_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Queen", Tag(main, 0).FirstPerformer)
                   Assert.Equal("Queen", Tag(main, 1).FirstPerformer)
                   ' Every copy comes from the same test MP3, tagged Abba and Waterloo. The
                   ' unchanged title shows that only the edited field is written.
                   Assert.Equal("Waterloo", Tag(main, 1).Title)
                   ' Row 2 was not selected, so its file keeps the original artist.
                   Assert.Equal("Abba", Tag(main, 2).FirstPerformer)
                   Assert.Equal("Queen", main.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 1).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub TagEdit2WritesTheCurrentTrackOnly()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   ' Making a cell of row 1 current chooses the track this editor works on; no row
                   ' selection is involved.
                   main.DataGridView1.CurrentCell = main.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 1)
                   Ui.Answers.Enqueue("Blondie|Save")
                   Ui.CallPrivate(main, "ToolStripButton9_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Blondie", Tag(main, 1).FirstPerformer)
                   Assert.Equal("Abba", Tag(main, 0).FirstPerformer)
               End Sub)
    End Sub

    <Fact>
    Public Sub AlbumArtSetsAndRemovesTheCover()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' The picture goes into the music folder, which StartWithTracks made the
                   ' mp3path setting.
                   Dim picture As String = IO.Path.Combine(Global.mp3player.My.Settings.mp3path, "cover.png")
                   Using image As New Bitmap(20, 10)
                       image.Save(picture, Imaging.ImageFormat.Png)
                   End Using
                   ' Three answers are given in turn. Load... in the album art dialog opens a file
                   ' dialog, which gets the picture's name and Open, and Close then dismisses the
                   ' album art dialog.
                   For Each answer As String In {"Load...", picture & "|Open", "Close"}
                       Ui.Answers.Enqueue(answer)
                   Next
                   Ui.CallPrivate(main, "ToolStripButton25_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(1, Tag(main, 0).Pictures.Length)
                   Assert.True(CBool(main.DataGridView1.Item("cover", 0).Value))
                   ' Second round: Remove drops the picture and Close dismisses the dialog.
                   Ui.Answers.Enqueue("Remove")
                   Ui.Answers.Enqueue("Close")
                   Ui.CallPrivate(main, "ToolStripButton25_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, Tag(main, 0).Pictures.Length)
                   Assert.False(CBool(main.DataGridView1.Item("cover", 0).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub BpmFromTapsIsStoredWithTheTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' The closer answers one dialog per 300 ms tick, so the four taps arrive about
                   ' 300 ms apart, which is about 200 BPM (60000 / 300). The range of 150 to 250
                   ' allows for timing jitter.
                   For Each answer As String In {"Play", "Tap", "Tap", "Tap", "Tap", "Save"}
                       Ui.Answers.Enqueue(answer)
                   Next
                   Ui.CallPrivate(main, "ToolStripButton20_Click", Nothing, EventArgs.Empty)
                   ' The Play answer started the track, so the main play button now reads Stop.
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.InRange(CInt(main.DataGridView1.Item("bpm", 0).Value), 150, 250)
               End Sub)
    End Sub

    <Fact>
    Public Sub BpmIsStoredWithThePlayingTrackWhileAnotherIsSelected()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   ' Starts playing row 0, the current row, before the current cell moves to row
                   ' 1.
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   main.DataGridView1.CurrentCell = main.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 1)
                   For Each answer As String In {"Tap", "Tap", "Save"}
                       Ui.Answers.Enqueue(answer)
                   Next
                   Ui.CallPrivate(main, "ToolStripButton20_Click", Nothing, EventArgs.Empty)
                   Assert.False(IsDBNull(main.DataGridView1.Item("bpm", 0).Value))
                   ' The tapped BPM goes to the playing track in row 0, while row 1 stays empty.
                   Assert.True(IsDBNull(main.DataGridView1.Item("bpm", 1).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub AutomaticBpmFindsTheBeatOfAClickTrackAndTheLoopFollowsIt()
        Dim music As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-music-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(music)
        ' Eight seconds of 44.1 kHz mono with a 10 ms tone every half second: 120 BPM.
        Dim wav As String = IO.Path.GetTempFileName()
        Using w As New IO.BinaryWriter(IO.File.Create(wav))
            ' The RIFF size is the 36 header bytes that follow it plus the 705600 data bytes. The
            ' format block declares PCM, one channel, 44100 samples per second, 88200 bytes per
            ' second and 2-byte 16-bit samples.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + 705600) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(44100) : w.Write(88200) : w.Write(CShort(2)) : w.Write(CShort(16)) : w.Write("data".ToCharArray()) : w.Write(705600)
            ' 352800 samples are 8 seconds at 44100 per second; at 2 bytes each they make the
            ' 705600 data bytes declared above.
            For i As Integer = 0 To 352799
                ' The amplitude of 16000 fits in a 16-bit sample; every other sample is silence.
                w.Write(CShort(If(i Mod 22050 < 441, 16000 * Math.Sin(i * 0.2), 0)))
            Next
        End Using
        ' Needs a lame executable on the path. WaitForExit makes sure click.mp3 exists before the
        ' scan.
        Process.Start("lame", "--quiet """ & wav & """ """ & IO.Path.Combine(music, "click.mp3") & """").WaitForExit()
        ' Set before the program starts. The Finally block turns it off again because settings
        ' outlast this test.
        Global.mp3player.My.Settings.autoBPM = True
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.Start(music)
                       Program.Scan(main)
                       main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                       Dim stored As New musicDataSet
                       ' A fresh table filled from the database shows the detected BPM was saved,
                       ' not only shown.
                       Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
                       Assert.InRange(CInt(stored.Table1.Rows(0)("bpm")), 119, 121)
                       Ui.CallPrivate(main, "ToolStripMenuItem3_Click", Nothing, EventArgs.Empty)
                       Dim looper As sample_loop = Global.mp3player.My.Forms.sample_loop
                       ' At 120 BPM a beat lasts 500 ms, so the expected interval of about 1000 ms
                       ' matches two beats.
                       looper.NumericUpDown1.Value = 2
                       looper.Button3.PerformClick()
                       Assert.InRange(looper.Timer1.Interval, 990, 1010)
                       looper.Close()
                   End Sub)
        Finally
            Global.mp3player.My.Settings.autoBPM = False
        End Try
    End Sub

    <Fact>
    Public Sub SampleLoopReplaysAPartOfThePlayingTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' Playback must run first so the loop has a channel to replay.
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Ui.CallPrivate(main, "ToolStripMenuItem3_Click", Nothing, EventArgs.Empty)
                   Dim looper As sample_loop = Global.mp3player.My.Forms.sample_loop
                   ' With no BPM stored for the track, the loop falls back to two seconds.
                   Assert.Equal("BPM unknown, the loop is 2 seconds", looper.Label1.Text)
                   looper.Button3.PerformClick()
                   Assert.True(Global.mp3player.Module1.loopOn)
                   Dim start As Long = Bass.BASS_ChannelGetPosition(Global.mp3player.Module1.samplechannel, BASSMode.BASS_POS_BYTES)
                   ' Wait pumps messages, so the loop's timer can fire and jump back during the
                   ' 2.2 seconds.
                   Ui.Wait(2200)
                   ' Had playback simply run on, the position would be 2.2 seconds past the start.
                   ' The range, from -0.1 to 0.5 times 176400 bytes, accepts only a position near
                   ' the start.
                   Assert.InRange(Bass.BASS_ChannelGetPosition(Global.mp3player.Module1.samplechannel, BASSMode.BASS_POS_BYTES) - start, -176400 * 0.1, 176400 * 0.5)
                   Dim bar As ProgressBar = Global.mp3player.Module1.MyProgressBar
                   ' A click on the progress bar ends the loop and resets the loop button's
                   ' colour.
                   main.MyProgressBar_mousedown(bar, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   Assert.False(Global.mp3player.Module1.loopOn)
                   Assert.Equal(Color.White, looper.Button3.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConverterMakesCopiesAtTheChosenBitrate()
        ' Puts lame.exe next to the program before the converter looks for it.
        Library.LinkEncoder()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   main.DataGridView1.Rows(0).Selected = True
                   Ui.CallPrivate(main, "ToolStripButton24_Click", Nothing, EventArgs.Empty)
                   Dim converter As Convert = Global.mp3player.My.Forms.Convert
                   converter.ComboBox1.SelectedItem = "64"
                   converter.Button2.PerformClick()
                   Assert.Equal("1 of 1 tracks converted", converter.Label4.Text)
                   ' The copy is written beside the original, with the bitrate added to its name.
                   Using copy As TagLib.File = TagLib.File.Create(IO.Path.Combine(Global.mp3player.My.Settings.mp3path, "a-64kbps.mp3"))
                       Assert.Equal(64, copy.Properties.AudioBitrate)
                   End Using
                   converter.Button3.PerformClick()
                   Assert.False(converter.Visible)
               End Sub)
    End Sub
End Class
