Imports Mono.Data.Sqlite

Public Class DatabaseTests

    <Fact>
    Public Sub RowUpdatedIsReadBackByFillInANewConnection()
        Library.NewDatabase()
        Dim data As New musicDataSet
        Dim row As DataRow = data.Table1.NewRow()
        row("artist") = "Abba"
        row("filename") = "waterloo.mp3"
        row("check") = True
        data.Table1.Rows.Add(row)
        Dim adapter As New musicDataSetTableAdapters.Table1TableAdapter
        Assert.Equal(1, adapter.Update(data.Table1))
        Assert.True(CInt(row("seq")) > 0)

        Dim again As New musicDataSet
        adapter.Fill(again.Table1)
        Assert.Equal("Abba", again.Table1.FindByseq(CInt(row("seq")))("artist"))
        Assert.Equal("waterloo.mp3", again.Table1.FindByseq(CInt(row("seq"))).filename)
    End Sub

    <Fact>
    Public Sub StartUpgradesAnOlderLibrary()
        Dim older As String = IO.File.ReadAllText(Library.DataFolder & "music.sql").Replace("filename memo", "filename varchar(255)").Replace("filepath memo", "filepath varchar(255)").Replace("path memo", "path varchar(255)")
        older = older.Replace("    karaoke YESNO," & vbLf, "").Replace("    karaoketimes memo," & vbLf, "").Replace("    ""check"" YESNO," & vbLf & "    playlistorder INTEGER," & vbLf & "    rand INTEGER," & vbLf & "    cover YESNO", "    ""check"" YESNO," & vbLf & "    playlistorder INTEGER," & vbLf & "    rand INTEGER")
        Dim folder As String = Library.NewDatabase(older)
        Ui.Run(Sub()
                   Using main As New Form1
                       Assert.ThrowsAny(Of Exception)(Sub() main.Table1TableAdapter.Fill(main.MusicDataSet.Table1))
                       main.Add_Kar_Column()
                       main.Add_Cover_Column()
                       main.Modify_Db()
                       main.Table1TableAdapter.Fill(main.MusicDataSet.Table1)
                   End Using
               End Sub)
        Using db As New SqliteConnection("Data Source=" & IO.Path.Combine(folder, "music.mdb") & ";Version=3")
            db.Open()
            Dim table1 As String = CStr(New SqliteCommand("SELECT sql FROM sqlite_master WHERE name = 'table1'", db).ExecuteScalar())
            Dim table2 As String = CStr(New SqliteCommand("SELECT sql FROM sqlite_master WHERE name = 'table2'", db).ExecuteScalar())
            Assert.Contains("karaoke YESNO", table1)
            Assert.Contains("karaoketimes memo", table1)
            Assert.Contains("cover YESNO", table1)
            Assert.Contains("filename memo", table1)
            Assert.Contains("filepath memo", table1)
            Assert.Contains("path memo", table2)
        End Using
    End Sub
End Class
