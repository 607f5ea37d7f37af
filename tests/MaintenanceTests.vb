Imports System.Net

''' <summary>
''' Each test drives one maintenance tool (backup, library check, error report, update check or
''' stats) through its button or timer handler. It then checks the files, labels, settings or
''' database rows that result.
''' </summary>
Public Class MaintenanceTests

    ''' <summary>The main window on a library at the program folder itself, where backup reads
    ''' music.mdb from.</summary>
    Private Shared Function StartAtProgramFolder(ByVal ParamArray names As String()) As Form1
        Dim main As Form1 = Program.StartWithTracks(names)
        Dim library As String = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
        ' The library database is copied into the base directory, overwriting any earlier copy,
        ' and DataDirectory is repointed there. Backup then finds music.mdb in the program folder,
        ' and the caller's Finally deletes this copy.
        IO.File.Copy(IO.Path.Combine(library, "music.mdb"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "music.mdb"), True)
        AppDomain.CurrentDomain.SetData("DataDirectory", AppDomain.CurrentDomain.BaseDirectory)
        Return main
    End Function

    <Fact>
    Public Sub BackupRestoreAndDeleteABackup()
        ' A unique temporary folder is used for each run, so Single() on the .mlp files sees only
        ' this run's backup.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-backup-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Global.mp3player.My.Settings.lastbackupfolder = folder
        ' Genres are set as Rock, Jazz. The .mlg file written beside the backup must hold them
        ' sorted and pipe-joined on its first line: "Jazz|Rock" followed by CRLF.
        Global.mp3player.My.Settings.mygenres = New Specialized.StringCollection From {"Rock", "Jazz"}
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = StartAtProgramFolder("a.mp3", "b.mp3")
                       ' A playlist typed as "party" is created, and row 0 is checked and added to
                       ' it. The backup therefore carries a playlist, which the list later shows
                       ' title-cased as "Party".
                       main.TextBox1.Text = "party"
                       Ui.CallPrivate(main, "Button1_Click", Nothing, EventArgs.Empty)
                       main.DataGridView1.Item("playlist", 0).Value = True
                       Ui.CallPrivate(main, "ToolStripButton17_Click", Nothing, EventArgs.Empty)
                       Program.FromOptions(main, "Backup...")
                       Ui.Answers.Enqueue("OK")
                       Ui.Answers.Enqueue("OK")
                       Global.mp3player.My.Forms.backup.Button1.PerformClick()
                       ' Single() fails unless exactly one .mlp file was written. The genre file
                       ' shares its name with the .mlg extension.
                       Dim saved As String = IO.Directory.GetFiles(folder, "*.mlp").Single()
                       Assert.Equal("Jazz|Rock" & vbCrLf, IO.File.ReadAllText(IO.Path.ChangeExtension(saved, "mlg")))

                       ' Row 0 is removed from the library so that restore has something to bring
                       ' back: one row before the restore, two after it.
                       main.DataGridView1.Rows(0).Selected = True
                       Ui.Answers.Enqueue("Remove from library")
                       Ui.CallPrivate(main, "ToolStripButton10_Click", Nothing, EventArgs.Empty)
                       Assert.Equal(1, main.DataGridView1.RowCount)

                       ' Genres are cleared before the restore, so the restored "Jazz" and "Rock"
                       ' can only have come from the .mlg file.
                       Global.mp3player.My.Settings.mygenres = New Specialized.StringCollection
                       Program.FromOptions(main, "Backup...")
                       For Each answer As String In {"OK", saved & "|Open", "No"}
                           Ui.Answers.Enqueue(answer)
                       Next
                       Global.mp3player.My.Forms.backup.Button2.PerformClick()
                       Assert.Equal(2, main.DataGridView1.RowCount)
                       Assert.Equal({"Party"}, main.ListBox1.Items.Cast(Of String)())
                       Assert.Equal({"Jazz", "Rock"}, Global.mp3player.My.Settings.mygenres.Cast(Of String)())
                       ' The .mlg file is rewritten as an empty first line followed by "Fav".
                       ' Restoring must then leave genres empty and set favList to "Fav", which
                       ' shows that the first line feeds genres and the second feeds favourites.
                       IO.File.WriteAllText(IO.Path.ChangeExtension(saved, "mlg"), vbCrLf & "Fav")
                       Program.FromOptions(main, "Backup...")
                       For Each answer As String In {"OK", saved & "|Open", "No"}
                           Ui.Answers.Enqueue(answer)
                       Next
                       Global.mp3player.My.Forms.backup.Button2.PerformClick()
                       Assert.Empty(Global.mp3player.My.Settings.mygenres)
                       Assert.Equal({"Fav"}, Global.mp3player.My.Settings.favList.Cast(Of String)())
                       ' favList is reset because My.Settings is shared with later tests.
                       Global.mp3player.My.Settings.favList = New Specialized.StringCollection

                       Program.FromOptions(main, "Backup...")
                       Ui.Answers.Enqueue(saved & "|Open")
                       Ui.Answers.Enqueue("OK")
                       ' Deleting a backup, given its .mlp file, must remove both that file and
                       ' its .mlg, so the folder ends up empty.
                       Global.mp3player.My.Forms.backup.Button3.PerformClick()
                       Assert.Empty(IO.Directory.GetFiles(folder))
                   End Sub)
        Finally
            IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "music.mdb"))
        End Try
    End Sub

    <Fact>
    Public Sub CheckRelocatesAMovedTrackAndSavesIt()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   ' The track file is moved to a new temp folder so that the check finds it
                   ' missing. The filepath value ends with a separator, as the concatenation with
                   ' "a.mp3" and the later row assert show.
                   Dim moved As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-moved-" & Guid.NewGuid().ToString("N"))
                   IO.Directory.CreateDirectory(moved)
                   Dim old As String = main.DataGridView1.Item("filepath", 0).Value & "a.mp3"
                   IO.File.Move(old, IO.Path.Combine(moved, "a.mp3"))
                   Program.FromOptions(main, "Check library...")
                   Dim checker As check = Global.mp3player.My.Forms.check
                   ' Button4 is visible only at the point where the check wants a file, so this
                   ' timer polls every 200 and stops itself before pressing the button, which
                   ' makes the press happen exactly once.
                   Dim pressFind As New Timer With {.Interval = 200}
                   AddHandler pressFind.Tick, Sub()
                                                  If checker.Button4.Visible Then
                                                      pressFind.Stop()
                                                      checker.Button4.PerformClick()
                                                  End If
                                              End Sub
                   pressFind.Start()
                   Ui.Answers.Enqueue(IO.Path.Combine(moved, "a.mp3") & "|Open")
                   ' The asserts that follow the click expect the check to have finished by the
                   ' time PerformClick returns.
                   checker.Button1.PerformClick()
                   Assert.Equal("Finished checking file locations.", checker.Label1.Text)
                   Assert.Contains("Missing 1, of which 1 were updated", checker.updatedLabel.Text)
                   Dim stored As New musicDataSet
                   Call New musicDataSetTableAdapters.Table1TableAdapter().Fill(stored.Table1)
                   ' The stored row must now hold the new folder path with a trailing separator.
                   Assert.Contains(stored.Table1.Rows.Cast(Of DataRow)(), Function(r) CStr(r("filepath")) = moved & IO.Path.DirectorySeparatorChar)

                   ' In the second pass the file is renamed, so the lookup cannot find it.
                   IO.File.Move(IO.Path.Combine(moved, "a.mp3"), IO.Path.Combine(moved, "gone.mp3"))
                   ' If the check is still waiting after 2000, stopwaiting is set. BeginInvoke
                   ' posts a second click that runs from the message loop while the first run is
                   ' in progress, and the run must end as cancelled.
                   Dim unstick As New Timer With {.Interval = 2000}
                   AddHandler unstick.Tick, Sub() checker.stopwaiting = True
                   unstick.Start()
                   checker.BeginInvoke(New Action(AddressOf checker.Button1.PerformClick))
                   checker.Button1.PerformClick()
                   Assert.Equal("Cancelled checking file locations.", checker.Label1.Text)
                   ' In the third run the form is closed as soon as Button4 appears. Closing
                   ' partway through the check must also leave it cancelled.
                   Dim close As New Timer With {.Interval = 200}
                   AddHandler close.Tick, Sub()
                                              If checker.Button4.Visible Then
                                                  close.Stop()
                                                  checker.Close()
                                              End If
                                          End Sub
                   close.Start()
                   checker.Button1.PerformClick()
                   ' unstick is disposed only after the third run, so it can still release a wait
                   ' during that run.
                   unstick.Dispose()
                   Assert.Equal("Cancelled checking file locations.", checker.Label1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ErrorReportCollectsTheErrorAndTheMachine()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   Ui.Answers.Enqueue("Yes")
                   ' errortext must begin with the report title, include the track count (1 track
                   ' here) and end with the message that was passed in.
                   Ui.CallPrivate(main, "SendError", "Something broke")
                   Assert.StartsWith("MP3 Library Error Report", Global.mp3player.Module1.errortext)
                   Assert.Contains("Total Tracks: 1", Global.mp3player.Module1.errortext)
                   Assert.EndsWith("Something broke", Global.mp3player.Module1.errortext)
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckShowsANewerVersionOrSaysUpToDate()
        Dim server As Sockets.TcpListener = VersionServer.VersionServer.Start(New Version(99, 1, 0, 0), 18642)
        ' The previous proxy is kept here and restored in the last Finally.
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:18642")
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       ' versionsender is set before the tick. The dialogs must then contain the
                       ' update notice with the served version number.
                       Global.mp3player.Module1.versionsender = "prefs"
                       Ui.CallPrivate(main, "VersionTimer_Tick", Nothing, EventArgs.Empty)
                       Assert.Contains(Ui.Dialogs, Function(d) d.StartsWith("Update available: ") AndAlso d.Contains("Version 99.1.0.0"))
                   End Sub)
        Finally
            server.Stop()
        End Try
        ' The second run serves the assembly's own version on another port, so the check must
        ' report that the version is up to date.
        server = VersionServer.VersionServer.Start(GetType(Form1).Assembly.GetName().Version, 18643)
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:18643")
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       Global.mp3player.Module1.versionsender = "prefs"
                       Ui.CallPrivate(main, "VersionTimer_Tick", Nothing, EventArgs.Empty)
                       Assert.Contains(Ui.Dialogs, Function(d) d.Contains("MP3 Library Player version is up to date."))
                   End Sub)
        Finally
            server.Stop()
            WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub StatsAreGatheredWhenTheirDateHasCome()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' Setting nextstatsdate to yesterday makes the stats due. After the tick it
                   ' must equal that date plus three months, so the next date advances from the
                   ' due date and not from today.
                   Dim due As Date = Today.AddDays(-1)
                   Global.mp3player.My.Settings.nextstatsdate = due
                   ' A fixed lastplayed value lets the formatted line be matched exactly. The
                   ' expected text puts the day before the month.
                   main.MusicDataSet.Table1.Rows(0)("lastplayed") = New Date(2026, 3, 4, 15, 30, 0)
                   Ui.CallPrivate(main, "StatsTimer_Tick", Nothing, EventArgs.Empty)
                   ' No track is in a playlist, so the playlist track count is 0.
                   Assert.Contains("Playlists tracks: 0", main.statstext)
                   Assert.Contains("Last played: 04/03/2026 15:30:00", main.statstext)
                   Assert.Equal(due.AddMonths(3), Global.mp3player.My.Settings.nextstatsdate)
               End Sub)
    End Sub
End Class
