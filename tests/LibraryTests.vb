Imports Mono.Data.Sqlite

Public Class LibraryTests

    <Fact>
    Public Sub ScanAddsTracksWithTagsAndKeepsThemInTheDatabase()
        Dim music As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-music-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(music)
        Library.CopyTrack(music, "waterloo.mp3")
        Ui.Run(Sub()
                   Dim main As Form1 = Program.Start(music)
                   Program.Scan(main)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("1 tracks added, 0 already in library"))
                   Dim row As DataRow = main.MusicDataSet.Table1.Rows(0)
                   Assert.Equal("Abba", row("artist"))
                   Assert.Equal("Waterloo", row("title"))
                   Assert.Equal("Gold", row("album"))
                   Assert.Equal("1974", row("year"))
                   Assert.Equal("128", row("bitrate"))
                   Assert.Equal("44100", row("samplerate"))
                   Assert.Equal("00:00:02", row("tracklength"))
                   Assert.Equal("Constant", row("vbr"))
                   Assert.Equal("ID3v2", row("protection"))
                   Assert.Equal(music & IO.Path.DirectorySeparatorChar, row("filepath"))
                   Program.Scan(main)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("0 tracks added, 1 already in library"))
               End Sub)
        Dim copy As New musicDataSet
        Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(copy.Table1)
        Assert.Equal("waterloo.mp3", copy.Table1.Rows.Cast(Of DataRow)().Single()("filename"))
    End Sub
End Class
