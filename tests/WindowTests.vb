''' <summary>
''' Drives the main window through its handlers, most of them private ones called by name, and
''' checks the grid, labels, stored settings, the library database and outside effects such as a
''' launched process. Each test starts a window with sample tracks inside Ui.Run, acts on it, then
''' asserts on what the window or storage shows. Some tests change shared state, such as settings,
''' PATH or a database trigger; the settings and PATH changes are put back in Finally blocks.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub DroppedFilesAndFoldersAreAddedOnce()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' A GUID-named temp folder keeps each run's dropped files apart.
                   Dim drop As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-drop-" & Guid.NewGuid().ToString("N"))
                   IO.Directory.CreateDirectory(IO.Path.Combine(drop, "sub"))
                   Library.CopyTrack(IO.Path.Combine(drop, "sub"), "Queen - Bohemian.mp3")
                   IO.File.WriteAllText(IO.Path.Combine(drop, "notes.txt"), "")
                   ' The drop mixes a folder whose only track sits in a subfolder, the path of the
                   ' already loaded a.mp3, and a text file; one added and one duplicate show that
                   ' folders are searched below their top level and non-track files are skipped.
                   Dim files As New DataObject(DataFormats.FileDrop, New String() {drop, main.DataGridView1.Item("filepath", 0).Value & "a.mp3", IO.Path.Combine(drop, "notes.txt")})
                   Ui.CallPrivate(main, "DataGridView1_DragDrop", main.DataGridView1, New DragEventArgs(files, 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("1 tracks added to library.") AndAlso d.Contains("1 duplicates not added"))
                   Dim stored As New musicDataSet
                   ' A fresh dataset filled from the database shows that the dropped track was
                   ' stored, not only shown: a.mp3 plus it make 2 rows.
                   Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
                   Assert.Equal(2, stored.Table1.Rows.Count)

                   Dim empty As Form1 = Program.Start()
                   Dim nothingToAdd As New DataObject(DataFormats.FileDrop, New String() {IO.Path.Combine(drop, "notes.txt")})
                   Ui.CallPrivate(empty, "DataGridView1_DragDrop", empty.DataGridView1, New DragEventArgs(nothingToAdd, 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                   ' A window with no tracks, given only the text file, still reads 0 of 0, so
                   ' nothing was added.
                   Assert.Equal("0 of 0", empty.ToolStripLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WatchedFolderAddsNewFiles()
        Ui.Run(Sub()
                   ' Watching is switched on before the window starts and turned off in Finally,
                   ' so later tests start without it.
                   Global.mp3player.My.Settings.watchfolders = True
                   Try
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       Program.FromOptions(main, "OK")
                       Library.CopyTrack(Global.mp3player.My.Settings.mp3path, "b.mp3")
                       Ui.Wait(2000)
                       ' b.mp3 copied into the watched mp3path must reach the grid within the
                       ' wait, without any refresh call.
                       Assert.Equal(2, main.DataGridView1.RowCount)
                       ' The second pass through Options unticks chkWatch first; c.mp3 must then
                       ' stay out, leaving 2 rows.
                       Ui.Inspect = Sub(f) DirectCast(f, Options).chkWatch.Checked = False
                       Program.FromOptions(main, "OK")
                       Library.CopyTrack(Global.mp3player.My.Settings.mp3path, "c.mp3")
                       Ui.Wait(2000)
                       Assert.Equal(2, main.DataGridView1.RowCount)
                   Finally
                       Global.mp3player.My.Settings.watchfolders = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheLibraryAndSelectFirstAndLast()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   Ui.CallPrivate(main, "SelectLastToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(2, main.DataGridView1.CurrentCell.RowIndex)
                   Ui.CallPrivate(main, "SelectFirstToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, main.DataGridView1.CurrentCell.RowIndex)
                   main.MusicDataSet.Table1.Rows(0)("comment") = "kept"
                   ' The comment edited only in the in-memory table is still found after
                   ' ToolStripButton18 reloads, so the refresh keeps pending edits.
                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(3, main.DataGridView1.RowCount)
                   Assert.Contains(main.MusicDataSet.Table1.Rows.Cast(Of DataRow)(), Function(r) r("comment").Equals("kept"))
                   main.DataGridView1.ClearSelection()
                   ' Refreshing with no selection must still work and keep all 3 rows.
                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(3, main.DataGridView1.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub RefreshKeepsABoxTickedWithTheMouse()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   Dim box As Rectangle = main.DataGridView1.GetCellDisplayRectangle(main.DataGridView1.Columns("playlist").Index, 1, False)
                   ' Row 1's playlist box is ticked by a mouse click at its cell centre and must
                   ' still be ticked once the refresh reloads the rows.
                   Ui.Click(main.DataGridView1, box.X + box.Width \ 2, box.Y + box.Height \ 2)
                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(2, main.DataGridView1.RowCount)
                   Assert.True(CBool(main.DataGridView1.Item("playlist", 1).Value))

                   ' A SQLite trigger aborting every update of table1 makes the next refresh fail;
                   ' its error text is then expected among Ui.Dialogs.
                   Library.Execute("CREATE TRIGGER refuse BEFORE UPDATE ON table1 BEGIN SELECT RAISE(ABORT, 'library locked'); END")
                   main.DataGridView1.Item("playlist", 0).Value = True
                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("library locked"))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenContainingFolderOpensTheFilesFolderThroughExplorer()
        Dim bin As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-bin-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(bin)
        Dim log As String = IO.Path.Combine(bin, "log")
        ' A shell script named xdg-open writes the arguments it is given to log.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & log & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim stubs As String = IO.Path.GetFullPath(IO.Path.Combine(Library.DataFolder, "..", "..", "..", "..", "..", "stubs", "bin"))
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        ' bin comes first in PATH, ahead of stubs and the old entries, so this script is the
        ' xdg-open found; the old PATH returns in Finally.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & stubs & ":" & path)
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       Ui.CallPrivate(main, "OpenContainingFolderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                       Ui.Wait(1000)
                       ' The expected argument is the stored filepath without its trailing '/', so
                       ' the folder is opened, not the file.
                       Assert.Equal(main.DataGridView1.Item("filepath", 0).Value.ToString().TrimEnd("/"c), IO.File.ReadAllText(log).Trim())
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

    <Fact>
    Public Sub MediaKeyPlaysAndStops()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' Message 793 carries its command in the upper 16 bits of lParam: 14 << 16
                   ' starts playback, turning the button to Stop, and 13 << 16 stops it, back to
                   ' Play.
                   Dim playPause As Message = Message.Create(main.Handle, 793, IntPtr.Zero, New IntPtr(14 << 16))
                   Ui.CallPrivate(main, "WndProc", playPause)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Dim stopKey As Message = Message.Create(main.Handle, 793, IntPtr.Zero, New IntPtr(13 << 16))
                   Ui.CallPrivate(main, "WndProc", stopKey)
                   Assert.Equal("Play", main.ToolStripButton3.Text)
                   ' &H800E0000 holds the same 14 with the top bit also set; playback still
                   ' starts, so those extra high bits are ignored when reading the command.
                   Dim fromADevice As Message = Message.Create(main.Handle, 793, IntPtr.Zero, New IntPtr(&H800E0000))
                   Ui.CallPrivate(main, "WndProc", fromADevice)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesSettingsAndColumnsForTheNextStart()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   Global.mp3player.Module1.VolumeCtl.Value = 40
                   main.ToolStripComboBox1.SelectedItem = "Repeat"
                   main.DataGridView1.Columns("bpm").Width = 99
                   main.DataGridView1.Columns("comment").Visible = False
                   ' Closing must write volume and play mode; Reload re-reads the stored values,
                   ' so the asserts see what was saved.
                   main.Close()
                   Global.mp3player.My.Settings.Reload()
                   Assert.Equal(40, Global.mp3player.My.Settings.volume)
                   Assert.Equal("Repeat", Global.mp3player.My.Settings.playmode)

                   ' A reopened window must bring back the column width and hidden column as well
                   ' as volume and play mode.
                   Dim again As Form1 = Program.Reopen()
                   Assert.Equal(99, again.DataGridView1.Columns("bpm").Width)
                   Assert.False(again.DataGridView1.Columns("comment").Visible)
                   Assert.Equal(40, Global.mp3player.Module1.VolumeCtl.Value)
                   Assert.Equal("Repeat", again.ToolStripComboBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowBoundsComeBackAtTheNextStart()
        Ui.Run(Sub()
                   Try
                       ' My.Application is one per thread, and the settings register their save on
                       ' the one of the thread that reads them first: as in the program, let that be
                       ' the window's thread.
                       GetType(Global.mp3player.My.MySettings).GetField("addedHandler", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).SetValue(Nothing, False)
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       main.Bounds = New Rectangle(20, 10, 600, 440)
                       main.Close()
                       ' OnShutdown is called by name so the registered save runs; Reload then
                       ' shows the bounds were stored.
                       Ui.CallPrivate(Global.mp3player.My.MyProject.Application, "OnShutdown")
                       Global.mp3player.My.Settings.Reload()
                       Assert.Equal(New Rectangle(20, 10, 600, 440), Program.Reopen().Bounds)
                   Finally
                       ' Reset clears the stored bounds so later starts are not placed by this
                       ' test.
                       Global.mp3player.My.Settings.Reset()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ProgressDisplayCyclesThroughItsFourTypes()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   Global.mp3player.Module1.trackprogressdislaytype = 1
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Ui.Wait(600)
                   Assert.StartsWith("Remaining 00:0", main.ToolStripStatusLabel2.Text)
                   Ui.CallPrivate(main, "ToolStripStatusLabel2_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Ui.Wait(400)
                   ' From type 1, playback shows time remaining; one MouseDown switches to a
                   ' percentage.
                   Assert.Matches("^Remaining \d+%$", main.ToolStripStatusLabel2.Text)
                   Ui.CallPrivate(main, "ToolStripStatusLabel2_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Ui.CallPrivate(main, "ToolStripStatusLabel2_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Ui.CallPrivate(main, "ToolStripStatusLabel2_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   ' Three more clicks wrap back through 2, 3, 4 to 1, so there are four display
                   ' types.
                   Assert.Equal(1, Global.mp3player.Module1.trackprogressdislaytype)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintShowsAPreviewOfTheLibrary()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' Dialogs are cleared first so only text from this print call can match Page
                   ' and Close.
                   Ui.Dialogs.Clear()
                   Ui.Answers.Enqueue("Yes")
                   Ui.CallPrivate(main, "PrintToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("Page") AndAlso d.Contains("Close"))
               End Sub)
    End Sub
End Class
