Imports Mono.Data.Sqlite

Public Class DatabaseTests

    <Fact>
    Public Sub StartUpgradesAnOlderLibraryAndImportsItsKaraokeFiles()
        ' This builds an older schema from music.sql. It turns the memo filename, filepath and
        ' path columns back into varchar(255) and removes the karaoke, karaoketimes and cover
        ' columns, so that opening the library has something to upgrade.
        Dim older As String = IO.File.ReadAllText(Library.DataFolder & "music.sql").Replace("filename memo", "filename varchar(255)").Replace("filepath memo", "filepath varchar(255)").Replace("path memo", "path varchar(255)")
        older = older.Replace("    karaoke YESNO," & vbLf, "").Replace("    karaoketimes memo," & vbLf, "").Replace("    ""check"" YESNO," & vbLf & "    playlistorder INTEGER," & vbLf & "    rand INTEGER," & vbLf & "    cover YESNO", "    ""check"" YESNO," & vbLf & "    playlistorder INTEGER," & vbLf & "    rand INTEGER")
        Dim folder As String = Library.NewDatabase(older)
        Library.CopyTrack(folder, "a.mp3")
        Dim times As String = IO.Path.Combine(folder, "a.lyr")
        ' The a.lyr file sits beside a.mp3 and holds karaoke times for the track. The upgrade is
        ' expected to move its text into karaoketimes, set karaoke and delete the file.
        IO.File.WriteAllText(times, "0.00" & vbCrLf & "1.00")
        Using db As New SqliteConnection("Data Source=" & IO.Path.Combine(folder, "music.mdb") & ";Version=3")
            db.Open()
            Using insert As New SqliteCommand("INSERT INTO table1 (artist, filename, filepath) VALUES ('Abba', 'a.mp3', @path)", db)
                ' The stored filepath ends with a directory separator, so that filepath followed
                ' by filename names the copied track in the folder.
                insert.Parameters.AddWithValue("@path", folder & IO.Path.DirectorySeparatorChar)
                insert.ExecuteNonQuery()
            End Using
        End Using
        Ui.Run(Sub() Program.Reopen())
        Assert.False(IO.File.Exists(times))
        Using db As New SqliteConnection("Data Source=" & IO.Path.Combine(folder, "music.mdb") & ";Version=3")
            db.Open()
            Dim table1 As String = CStr(New SqliteCommand("SELECT sql FROM sqlite_master WHERE name = 'table1'", db).ExecuteScalar())
            Dim table2 As String = CStr(New SqliteCommand("SELECT sql FROM sqlite_master WHERE name = 'table2'", db).ExecuteScalar())
            ' After the upgrade, cover exists again and the three path columns are memo once more.
            ' Only the declared types in sqlite_master show this, because the stub's ALTER COLUMN
            ' rewrites just the stored definition.
            Assert.Contains("cover YESNO", table1)
            Assert.Contains("filename memo", table1)
            Assert.Contains("filepath memo", table1)
            Assert.Contains("path memo", table2)
            Assert.Equal("0.00" & vbCrLf & "1.00", New SqliteCommand("SELECT karaoketimes FROM table1 WHERE karaoke", db).ExecuteScalar())
        End Using
    End Sub
End Class
