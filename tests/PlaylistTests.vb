''' <summary>
''' Playlist behaviour is tested through the main window's handlers. WithPlaylist opens the playlist
''' panel, creates a named playlist, checks the first two library rows and adds them, and each test
''' acts on that state. Results are read both from the window (list box, playlist grid, labels) and
''' from a fresh fill of the playlist table by Stored, which sorts by sortorder so that row order is
''' the saved order. PlaylistFileTests writes playlist files into the music folder, imports them and
''' checks the grid, the stored rows and an exported file.
''' </summary>
Public Class PlaylistTests

    ''' <summary>A library of three tracks with the playlist panel open and a playlist ("Rock") of
    ''' the first two, checked and added with the playlist's add button.</summary>
    Private Shared Function WithPlaylist(Optional ByVal name As String = "rock") As Form1
        Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
        Ui.CallPrivate(main, "ToolStripButton11_Click", Nothing, EventArgs.Empty)
        ' The name is typed as given and is expected to be shown title-cased, so the default
        ' "rock" becomes "Rock".
        main.TextBox1.Text = name
        Ui.CallPrivate(main, "Button1_Click", Nothing, EventArgs.Empty)
        ' Only rows 0 and 1 are checked, so the add handler puts a.mp3 and b.mp3 into the playlist
        ' and leaves c.mp3 out.
        main.DataGridView1.Item("playlist", 0).Value = True
        main.DataGridView1.Item("playlist", 1).Value = True
        Ui.CallPrivate(main, "ToolStripButton17_Click", Nothing, EventArgs.Empty)
        Return main
    End Function

    Private Shared Function Stored() As List(Of DataRow)
        Dim data As New musicDataSet
        Call New musicDataSetTableAdapters.Table2TableAdapter().Fill(data.Table2)
        ' The rows are ordered by sortorder so that the list compares against the saved playlist
        ' order. The drag and remove tests rely on this.
        Return data.Table2.Rows.Cast(Of DataRow)().OrderBy(Function(r) r("sortorder")).ToList()
    End Function

    <Fact>
    Public Sub CreateAddCheckedTracksAndShowPlayTime()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   Assert.False(main.SplitContainer1.Panel1Collapsed)
                   Assert.Equal("Rock", main.ListBox1.Items(0))
                   Assert.Equal("Rock", main.ToolStripLabel2.Text)
                   Assert.Equal({"a.mp3", "b.mp3"}, Stored().Select(Function(r) CStr(r("filename"))))
                   ' The ID column stores the playlist name.
                   Assert.Equal("Rock", Stored()(0)("ID"))
                   ' The play time label must count the two tracks and show their total time.
                   Assert.StartsWith("2 tracks", main.playtimelabel.Text)
                   Assert.Contains("4 seconds", main.playtimelabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveSelectedTrackFromAPlaylistNamedWithAnApostrophe()
        Ui.Run(Sub()
                   ' An apostrophe in the name must not block removal. With row 0 selected, only
                   ' a.mp3 is removed and b.mp3 stays.
                   Dim main As Form1 = WithPlaylist("rock'n roll")
                   main.PlaylistGrid.ClearSelection()
                   main.PlaylistGrid.Rows(0).Selected = True
                   Ui.CallPrivate(main, "ToolStripButton14_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"b.mp3"}, Stored().Select(Function(r) CStr(r("filename"))))
                   Assert.StartsWith("1 tracks", main.playtimelabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveTwoSelectedTracksThenClosePlaylists()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   ' Both selected rows are removed in one call, which leaves the table empty.
                   main.PlaylistGrid.Rows(0).Selected = True
                   main.PlaylistGrid.Rows(1).Selected = True
                   Ui.CallPrivate(main, "ToolStripButton14_Click", Nothing, EventArgs.Empty)
                   Assert.Empty(Stored())
                   main.ClosePlaylistToolStripMenuItem.PerformClick()
                   Assert.True(main.SplitContainer1.Panel1Collapsed)
               End Sub)
    End Sub

    <Fact>
    Public Sub DragReordersThePlaylist()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   ' The drop point is a few pixels inside row 0's rectangle and is converted to
                   ' screen coordinates, because DragEventArgs carries screen X and Y. Dropping
                   ' row 1 there must save b.mp3 ahead of a.mp3.
                   Dim target As Rectangle = main.PlaylistGrid.GetRowDisplayRectangle(0, False)
                   Dim screen As Point = main.PlaylistGrid.PointToScreen(New Point(target.Left + 5, target.Top + 3))
                   Dim data As New DataObject(main.PlaylistGrid.Rows(1))
                   Ui.CallPrivate(main, "PlaylistGrid_DragDrop", main.PlaylistGrid, New DragEventArgs(data, 0, screen.X, screen.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal({"b.mp3", "a.mp3"}, Stored().Select(Function(r) CStr(r("filename"))))
                   ' A file drop from outside must be refused, so DragEnter sets Effect to None.
                   Dim file As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {"x.mp3"}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                   Ui.CallPrivate(main, "PlaylistGrid_DragEnter", main.PlaylistGrid, file)
                   Assert.Equal(DragDropEffects.None, file.Effect)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadIntoLibraryChecksThePlaylistTracksAndPlays()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   ' After these two handlers, with playplaylist on for the second, the mode must
                   ' be Play Checked, exactly the playlist's tracks must be checked in the
                   ' library, and a.mp3 must be playing.
                   Ui.CallPrivate(main, "ToolStripButton13_Click", Nothing, EventArgs.Empty)
                   Global.mp3player.My.Settings.playplaylist = True
                   Ui.CallPrivate(main, "ToolStripButton16_Click", Nothing, EventArgs.Empty)
                   ' playplaylist is reset straight after the call rather than in a Finally, so a
                   ' failing assert below does not leave it on.
                   Global.mp3player.My.Settings.playplaylist = False
                   Assert.Equal("Play Checked", main.ToolStripComboBox1.SelectedItem)
                   Assert.Equal({"a.mp3 True", "b.mp3 True", "c.mp3 False"}, main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("FilenameDataGridViewTextBoxColumn").Value & " " & r.Cells("playlist").Value))
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.EndsWith("a.mp3", Global.mp3player.Module1.TrackPlaying)
               End Sub)
    End Sub

    <Fact>
    Public Sub RenameThenDeleteThePlaylist()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   ' The new name "road trip" must come back as "Road Trip", both in the label and
                   ' in every stored row's ID.
                   Ui.Answers.Enqueue("road trip|OK")
                   Ui.CallPrivate(main, "RenamePlaylistToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Road Trip", main.ToolStripLabel2.Text)
                   Assert.All(Stored(), Sub(r) Assert.Equal("Road Trip", r("ID")))
                   ' A third row for the same playlist is inserted straight into table2, copying
                   ' a.mp3 with sortorder 3. Reopening makes the window read the table again, and
                   ' the delete must then remove all stored rows.
                   Library.Execute("INSERT INTO table2 (ID, artist, title, path, filename, sortorder) SELECT ID, artist, title, path, filename, 3 FROM table2 WHERE filename = 'a.mp3'")
                   main = Program.Reopen()
                   main.ListBox1.SelectedIndex = 0
                   Ui.Answers.Enqueue("Yes")
                   Ui.CallPrivate(main, "Button2_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, main.ListBox1.Items.Count)
                   Assert.Empty(Stored())
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistsAreListedAtTheNextStartAndPrinted()
        Ui.Run(Sub()
                   WithPlaylist()
                   ' After reopening, the playlist must be listed again from stored data and show
                   ' its two tracks.
                   Dim again As Form1 = Program.Reopen()
                   Assert.Equal({"Rock"}, again.ListBox1.Items.Cast(Of String)())
                   again.ListBox1.SelectedIndex = 0
                   Assert.Equal(2, again.PlaylistGrid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                   Ui.Dialogs.Clear()
                   Dim widths, columns As IEnumerable(Of String)
                   ' The DGVPrinter is reached by reflection through the preview document's
                   ' PrintPage handler target, and its ColumnWidths keys are recorded. Subset then
                   ' requires every width key to be a grid column name.
                   Ui.Inspect = Sub(preview)
                                    Dim document As Object = DirectCast(preview, PrintPreviewDialog).Document
                                    Dim printer As Object = DirectCast(document.GetType().GetField("PrintPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(document), [Delegate]).Target
                                    widths = DirectCast(printer, Global.DGVPrinterHelper.DGVPrinter).ColumnWidths.Keys.ToList()
                                    columns = again.PlaylistGrid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name).ToList()
                                End Sub
                   ' printbackground is saved first and restored in Finally, so the test leaves it
                   ' as it found it.
                   Dim background As Boolean = Global.mp3player.My.Settings.printbackground
                   Global.mp3player.My.Settings.printbackground = True
                   Try
                       again.PrintToolStripMenuItem1.PerformClick()
                   Finally
                       Global.mp3player.My.Settings.printbackground = background
                   End Try
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("Page") AndAlso d.Contains("Close"))
                   Assert.Subset(columns.ToHashSet(), widths.ToHashSet())
                   Assert.Contains("4 seconds", again.playtimelabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InvalidOrDuplicateNamesAreRefused()
        Ui.Run(Sub()
                   Dim main As Form1 = WithPlaylist()
                   ' Names are compared without regard to case, so "ROCK" is refused as already in
                   ' use, and "a/b" is refused for its slash. The list keeps its one entry.
                   main.TextBox1.Text = "ROCK"
                   Ui.CallPrivate(main, "Button1_Click", Nothing, EventArgs.Empty)
                   main.TextBox1.Text = "a/b"
                   Ui.CallPrivate(main, "Button1_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(1, main.ListBox1.Items.Count)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("already in use"))
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("cannot contain"))
               End Sub)
    End Sub
End Class

Public Class PlaylistFileTests

    Private Shared Function Import(ByVal main As Form1, ByVal name As String, ByVal content As String) As String
        ' The file is written into the music folder and its path is queued with "|Open" before the
        ' import handler runs. The path is returned to the caller.
        Dim file As String = IO.Path.Combine(Global.mp3player.My.Settings.mp3path, name)
        IO.File.WriteAllText(file, content)
        Ui.Answers.Enqueue(file & "|Open")
        Ui.CallPrivate(main, "ImportPlaylistToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Return file
    End Function

    <Fact>
    Public Sub ImportM3uThenExportIt()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   Dim folder As String = Global.mp3player.My.Settings.mp3path & IO.Path.DirectorySeparatorChar
                   ' The entries point at another folder, and tracks are matched to the library by
                   ' file name and given the library folder. With c.mp3 listed twice and b.mp3
                   ' having no EXTINF line, the grid ends as c.mp3 then a.mp3: the duplicate is
                   ' dropped and the untagged entry is skipped. The name "road mix" becomes "Road
                   ' Mix".
                   Import(main, "road mix.m3u", "#EXTM3U" & vbCrLf & "#EXTINF:-1, x - y" & vbCrLf & "/elsewhere/c.mp3" & vbCrLf & "#EXTINF:-1, x - y" & vbCrLf & "/elsewhere/c.mp3" & vbCrLf & "#EXTINF:-1, x - z" & vbCrLf & "/elsewhere/a.mp3" & vbCrLf & "/elsewhere/b.mp3" & vbCrLf)
                   Assert.Equal("Road Mix", main.ToolStripLabel2.Text)
                   Assert.Equal({"c.mp3", "a.mp3"}, main.PlaylistGrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("filename").Value)))
                   Assert.Equal(folder, main.PlaylistGrid.Rows(0).Cells("path").Value)

                   Ui.Answers.Enqueue("OK")
                   Ui.CallPrivate(main, "ExportPlaylistToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Dim exported As String = IO.File.ReadAllText(folder & "Road Mix.m3u")
                   ' Export writes a blank line before each entry, then an EXTINF line built from
                   ' the library's own artist and title rather than the imported text, then the
                   ' full library path.
                   Assert.Equal("#EXTM3U" & vbCrLf & vbCrLf & "#EXTINF:-1, Abba - Waterloo" & vbCrLf & folder & "c.mp3" & vbCrLf & vbCrLf & "#EXTINF:-1, Abba - Waterloo" & vbCrLf & folder & "a.mp3" & vbCrLf & vbCrLf, exported)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportITunesXmlMatchesTracksByFileName()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   ' Location URLs are matched by file name only. b.mp3 in a different folder with
                   ' an escaped space still matches, notes.txt is left out, and the playlist takes
                   ' its name from the file name without the extension.
                   Import(main, "Party.xml", "<dict>" & vbLf & "<key>Location</key><string>file://localhost/C:/My%20Music/b.mp3</string>" & vbLf & "<key>Location</key><string>file://localhost/C:/Music/notes.txt</string>" & vbLf & "</dict>")
                   Assert.Equal("Party", main.ListBox1.Items(0))
                   Assert.Equal({"b.mp3"}, main.PlaylistGrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("filename").Value)))
                   Dim stored As New musicDataSet
                   Call New musicDataSetTableAdapters.Table2TableAdapter().Fill(stored.Table2)
                   Assert.Equal("Party", stored.Table2.Rows(0)("ID"))
               End Sub)
    End Sub
End Class
