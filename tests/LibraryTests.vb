Imports Mono.Data.Sqlite

''' <summary>
''' Runs a real scan on a folder holding one tagged copy of the test MP3. It checks the row
''' produced, both in the grid's data set and in the database.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub ScanAddsTracksWithTagsAndKeepsThemInTheDatabase()
        ' The music folder is kept apart from the database folder that Program.Start creates.
        Dim music As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-music-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(music)
        Library.CopyTrack(music, "waterloo.mp3")
        Ui.Run(Sub()
                   Dim main As Form1 = Program.Start(music)
                   Program.Scan(main)
                   ' Scan reports its counts in a message box, which the dialog closer records.
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("1 tracks added, 0 already in library"))
                   Dim row As DataRow = main.MusicDataSet.Table1.Rows(0)
                   Assert.Equal("Abba", row("artist"))
                   Assert.Equal("Waterloo", row("title"))
                   Assert.Equal("Gold", row("album"))
                   Assert.Equal("1974", row("year"))
                   ' Numbers and the length are stored as text, so they are compared as strings.
                   Assert.Equal("128", row("bitrate"))
                   Assert.Equal("44100", row("samplerate"))
                   Assert.Equal("00:00:02", row("tracklength"))
                   Assert.Equal("Constant", row("vbr"))
                   Assert.Equal("ID3v2", row("protection"))
                   ' The path keeps its trailing separator, so the path and file name join by
                   ' plain concatenation.
                   Assert.Equal(music & IO.Path.DirectorySeparatorChar, row("filepath"))
                   ' Scanning the same folder again finds the file already present and adds
                   ' nothing.
                   Program.Scan(main)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("0 tracks added, 1 already in library"))
               End Sub)
        ' Runs after Ui.Run returns. DataDirectory still points at this test's folder, so a new
        ' adapter reads the same database and must find exactly one saved row.
        Dim copy As New musicDataSet
        Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(copy.Table1)
        Assert.Equal("waterloo.mp3", copy.Table1.Rows.Cast(Of DataRow)().Single()("filename"))
    End Sub
End Class

''' <summary>
''' Library-wide toolbar jobs, each tested on a fresh library of copied tracks.
''' </summary>
Public Class LibraryJobTests

    <Fact>
    Public Sub ShuffleOrdersTheLibraryByNewRandomNumbers()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3", "d.mp3")
                   ' Shuffle gives each row a new rand value and sorts the binding source by it.
                   Ui.CallPrivate(main, "ToolStripButton7_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("rand", main.Table1BindingSource.Sort)
                   Dim values = main.MusicDataSet.Table1.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("rand"))).ToList()
                   ' With four tracks, every value lies between 1 and 4.
                   Assert.All(values, Sub(v) Assert.InRange(v, 1, 4))
                   ' The grid rows come out in ascending rand order.
                   Assert.Equal(values.OrderBy(Function(v) v), main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("rand").Value)))
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckSelectedThenUncheckAll()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   main.DataGridView1.Rows(1).Selected = True
                   ' The x key checks the selected row for the playlist.
                   Ui.CallPrivate(main, "DataGridView1_KeyPress", main.DataGridView1, New KeyPressEventArgs("x"c))
                   Assert.True(CBool(main.DataGridView1.Item("playlist", 1).Value))
                   ' Unchecks every row and sets each playlist order back to 999999.
                   Ui.CallPrivate(main, "ToolStripButton13_Click", Nothing, EventArgs.Empty)
                   Assert.All(main.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.False(CBool(r.Cells("playlist").Value)))
                   Assert.All(main.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.Equal(999999, CInt(r.Cells("playlistorder").Value)))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAndDeleteFileTakesTheTrackOutOfLibraryAndFolder()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   ' The full path of the first track, kept so the test can check afterwards that
                   ' the file is gone.
                   Dim file As String = main.DataGridView1.Item("filepath", 0).Value & main.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", 0).Value
                   main.DataGridView1.ClearSelection()
                   main.DataGridView1.Rows(0).Selected = True
                   Ui.Answers.Enqueue("Remove and delete file")
                   Ui.CallPrivate(main, "ToolStripButton10_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(1, main.DataGridView1.RowCount)
                   Assert.False(IO.File.Exists(file))
                   Dim stored As New musicDataSet
                   ' A fresh fill shows that the database, not just the grid, lost the row.
                   Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
                   Assert.Equal(1, stored.Table1.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledRemoveKeepsEveryTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   main.DataGridView1.Rows(0).Selected = True
                   Ui.Answers.Enqueue("Cancel")
                   Ui.CallPrivate(main, "ToolStripButton10_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(2, main.DataGridView1.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheSelectedRowsToCsv()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   main.DataGridView1.SelectAll()
                   ' No "|" in the answer, so only Save is pressed and the save dialog's preset
                   ' name decides where the CSV goes.
                   Dim csv As String = IO.Path.Combine(Global.mp3player.My.Settings.mp3path, "MP3 Library Player.csv")
                   Ui.Answers.Enqueue("Save")
                   Ui.CallPrivate(main, "ExcelToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Dim lines() As String = IO.File.ReadAllLines(csv)
                   ' A header line plus one line for each of the two selected rows.
                   Assert.Equal(3, lines.Length)
                   Assert.StartsWith("Artist,Title", lines(0))
                   ' Data fields are quoted; the header fields are not.
                   Assert.StartsWith("""Abba"",""Waterloo""", lines(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub MiniModeShrinksTheWindowAndMaximizeBringsItBack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   Dim height As Integer = main.Height
                   ' With the artist blank, mini mode titles the window with the file name.
                   main.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 0).Value = DBNull.Value
                   main.ToolStripButton21_Click(Nothing, EventArgs.Empty)
                   Assert.True(Global.mp3player.Module1.minimode)
                   Assert.Equal("a.mp3", main.Text)
                   ' Mini mode caps the window height below the normal height.
                   Assert.True(main.MaximumSize.Height < height)
                   main.ToolStripButton21_Click(Nothing, EventArgs.Empty)
                   Assert.False(Global.mp3player.Module1.minimode)
                   ' The second click restores the full height.
                   Assert.Equal(height, main.Height)
               End Sub)
    End Sub
End Class
