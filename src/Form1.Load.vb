Imports mp3player.libZPlay
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form Loading/Unloading"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Un4seen.Bass.BassNet.Registration("registered.user@mail.example", "BASS_REGISTRATION_KEY")

        userconfigerror = False

        ProgressTopMargin = 1
        VolTopMargin = 2
        form1MinWidth = 580
        form1MinHeight = 300

        Dim i As Integer
        Try
            ' Clearing the flag after the upgrade keeps the copy of the earlier settings from
            ' running again on later starts.
            If My.Settings.UpgradeSettings = True Then 'controls whether settings need to be upgraded to new version
                My.Settings.Upgrade()
                My.Settings.Reload()
                My.Settings.UpgradeSettings = False
            End If
        Catch ex As Exception
            ' The error flag records that the settings could not be upgraded.
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
            userconfigerror = True
            Application.Exit()
            Exit Sub
        End Try

        Me.KeyPreview = True ' gives main form first shot at key press

        trackprogressdislaytype = My.Settings.trackprogressdislaytype

        Try
            ' Get specific application setting values  
            Dim sc As System.Collections.Specialized.StringCollection
            sc = My.Settings.Item("DataGridViewFormColumns")
            'place values in a string array
            Dim strary() As String
            ' An empty collection gives ReDim an upper bound of -1, which is a zero-length array,
            ' so the loop below does nothing.
            ReDim strary(sc.Count - 1)
            sc.CopyTo(strary, 0)
            Array.Sort(strary, Function(a, b) Integer.Parse(a.Split(",")(0)).CompareTo(Integer.Parse(b.Split(",")(0))))
            For i = 0 To strary.Length - 1
                Dim s As String = strary(i)
                ' Each saved entry reads "displayIndex,width,visible,columnIndex". For example,
                ' "3,175,True,2" puts column 2 at display position 3, 175 pixels wide and visible.
                ' The entries were sorted by their leading display index as a number, so 10 comes
                ' after 2.
                Dim values() As String = s.Split(",")
                Dim readindex As Integer = Integer.Parse(values(3))
                DataGridView1.Columns(readindex).DisplayIndex = Short.Parse(values(0))
                DataGridView1.Columns(readindex).Width = Short.Parse(values(1))
                DataGridView1.Columns(readindex).Visible = Boolean.Parse(values(2))
            Next

            'rerun the sort on the datagrid
            'the runtime sort fails here so we wdo manually
            Dim shortname As String
            Dim column As DataGridViewColumn
            For Each column In DataGridView1.Columns
                shortname = column.Name
                ' Only the column whose name matches the saved sort name is sorted. If no name
                ' matches, the grid keeps its bound order.
                If shortname = My.Settings.Item("SortedColumnName") Then
                    DataGridView1.Sort(column, My.Settings.Item("SortedColumnDirection"))

                End If
            Next

        Catch
            DataGridView1.Columns("playlist").DisplayIndex = 3
            DataGridView1.Columns("ArtistDataGridViewTextBoxColumn").DisplayIndex = 4
            DataGridView1.Columns("TitleDataGridViewTextBoxColumn").DisplayIndex = 5
            DataGridView1.Columns("GenreDataGridViewTextBoxColumn").DisplayIndex = 6
            DataGridView1.Columns("AlbumDataGridViewTextBoxColumn").DisplayIndex = 7
            DataGridView1.Columns("YearDataGridViewTextBoxColumn").DisplayIndex = 8
            DataGridView1.Columns("mysizeDataGridViewTextBoxColumn").DisplayIndex = 9
            DataGridView1.Columns("filedatetime").DisplayIndex = 10
            DataGridView1.Columns("lastplayedDataGridViewTextBoxColumn").DisplayIndex = 11
            DataGridView1.Columns("tracklength").DisplayIndex = 12
            DataGridView1.Columns("vbr").DisplayIndex = 13
            DataGridView1.Columns("bitrate").DisplayIndex = 14
            DataGridView1.Columns("samplerate").DisplayIndex = 15
            DataGridView1.Columns("bpm").DisplayIndex = 16
            DataGridView1.Columns("mpegtype").DisplayIndex = 17
            DataGridView1.Columns("protection").DisplayIndex = 18
            DataGridView1.Columns("FilenameDataGridViewTextBoxColumn").DisplayIndex = 19
            DataGridView1.Columns("comment").DisplayIndex = 20
            DataGridView1.Columns("filepath").DisplayIndex = 21
            DataGridView1.Columns("lyrics").DisplayIndex = 22
            DataGridView1.Columns("bio").DisplayIndex = 23
            DataGridView1.Columns("karaoke").DisplayIndex = 24
            DataGridView1.Columns("cover").DisplayIndex = 25

            'now make all colums visible and default width
            DataGridView1.Columns("playlist").Visible = True
            DataGridView1.Columns("ArtistDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("TitleDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("GenreDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("AlbumDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("YearDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("mysizeDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("lastplayedDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("tracklength").Visible = True
            DataGridView1.Columns("vbr").Visible = True
            DataGridView1.Columns("bitrate").Visible = True
            DataGridView1.Columns("samplerate").Visible = True
            DataGridView1.Columns("bpm").Visible = True
            DataGridView1.Columns("filedatetime").Visible = True
            DataGridView1.Columns("mpegtype").Visible = True
            DataGridView1.Columns("protection").Visible = True
            DataGridView1.Columns("FilenameDataGridViewTextBoxColumn").Visible = True
            DataGridView1.Columns("comment").Visible = True
            DataGridView1.Columns("filepath").Visible = True
            DataGridView1.Columns("lyrics").Visible = True
            DataGridView1.Columns("bio").Visible = True
            DataGridView1.Columns("karaoke").Visible = True
            DataGridView1.Columns("cover").Visible = True
            DataGridView1.Columns("playlist").Width = 70
            DataGridView1.Columns("ArtistDataGridViewTextBoxColumn").Width = 175
            DataGridView1.Columns("TitleDataGridViewTextBoxColumn").Width = 175
            DataGridView1.Columns("GenreDataGridViewTextBoxColumn").Width = 80
            DataGridView1.Columns("AlbumDataGridViewTextBoxColumn").Width = 175
            DataGridView1.Columns("YearDataGridViewTextBoxColumn").Width = 50
            DataGridView1.Columns("mysizeDataGridViewTextBoxColumn").Width = 60
            DataGridView1.Columns("lastplayedDataGridViewTextBoxColumn").Width = 100
            DataGridView1.Columns("tracklength").Width = 50
            DataGridView1.Columns("vbr").Width = 50
            DataGridView1.Columns("bitrate").Width = 70
            DataGridView1.Columns("samplerate").Width = 85
            DataGridView1.Columns("bpm").Width = 55
            DataGridView1.Columns("filedatetime").Width = 100
            DataGridView1.Columns("mpegtype").Width = 180
            DataGridView1.Columns("protection").Width = 55
            DataGridView1.Columns("FilenameDataGridViewTextBoxColumn").Width = 190
            DataGridView1.Columns("comment").Width = 250
            DataGridView1.Columns("filepath").Width = 300
            DataGridView1.Columns("lyrics").Width = 200
            DataGridView1.Columns("bio").Width = 200
            DataGridView1.Columns("karaoke").Width = 46
            DataGridView1.Columns("cover").Width = 55

            'sort by artist (then album) makes more sense now
            DataGridView1.Sort(ArtistDataGridViewTextBoxColumn, System.ComponentModel.ListSortDirection.Ascending)
            SaveColumns()

        End Try

        'restore form size
        Me.Top = My.Settings.Item("WindowTop")
        Me.Left = My.Settings.Item("WindowLeft")
        Me.Height = My.Settings.Item("WindowHeight")
        Me.Width = My.Settings.Item("WindowWidth")
        If My.Settings.Item("WindowState") = "Maximized" Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If


        'check form will fit on screen
        Call sizetofit()
        'watch the music folder for new tracks
        Call WatchMusicFolder()

        player = New ZPlay

        ' The delegate is held in a field so it stays alive while the native player keeps a
        ' pointer to it. A delegate passed inline could be collected while callbacks are still
        ' due.
        CallbackFunc = AddressOf MyCallbackFunc
        ' Asks the player to call back when playback stops.
        player.SetCallbackFunc(CallbackFunc, TCallbackMessage.MsgStop, 0)

        'set form1 title to app name and version
        Me.Text = "MP3 Library Player v" & My.Application.Info.Version.ToString

        ' Panel 1 of the split container starts hidden.
        SplitContainer1.Panel1Collapsed = True

        ' Fill the DataSet.
        Try
            ' A failed fill of the playlist table is taken as a missing database. Closing and
            ' leaving at once stops every later step that needs the data.
            Table2TableAdapter.Fill(MusicDataSet.Table2)
        Catch
            MsgBox("Missing database file (music.mdb)", MsgBoxStyle.Critical, "Error no database")
            Me.Close()
            Exit Sub
        End Try

        Dim lastID As String = ""
        Dim dv1 As DataView
        dv1 = MusicDataSet.Tables("Table2").DefaultView
        ' Sorting by ID puts duplicate IDs next to each other. Comparing each one with the last
        ' one added then lists every distinct ID once.
        dv1.Sort = "ID"
        If (dv1.Count <> 0) Then
            For i = 0 To dv1.Count - 1
                If Not dv1.Item(i).Row("ID") = lastID Then
                    ListBox1.Items.Add(dv1.Item(i).Row("ID"))
                    lastID = CStr(dv1.Item(i).Row("ID"))
                End If
            Next i
        End If
        dv1.Dispose()
        dv1 = Nothing

        Try
            ' A failed fill of the track table leads to adding the kar column before continuing.
            Table1TableAdapter.Fill(MusicDataSet.Table1)
        Catch
            'looks like v2.1.9.0 adds a new col 'kar' to the table1 component of the named library
            Call Add_Kar_Column()
        End Try

        'load in the cover column and flag for existing tracks
        '(does nothing if allkready exists)
        'ready to load in covers if required
        Call Add_Cover_Column()

        Modify_Db()
       
        'initialize number of records returned
        If Table1BindingSource.Count = 0 Then
            ToolStripLabel1.Text = "0 of 0"
        Else
            ' The count shown comes from the grid rows, while the empty test uses the binding
            ' source.
            ToolStripLabel1.Text = "1 of " & DataGridView1.RowCount
        End If

        ToolStripComboBox1.Text = My.MySettings.Default.playmode
        ToolStrip1.CanOverflow = True

        'make sure autosized label is centered
        ToolStripLabel1.TextAlign = ContentAlignment.TopCenter

        'set min width of form size
        Me.MinimumSize = New Size(form1MinWidth, form1MinHeight)

        'change the code to fit the icons size
        VolumeCtl.AutoSize = False
        'prevent it in setting its initial size to its maximum
        'Don't touch these values, they have been determined tested on font size normal
        VolumeCtl.Height = 22
        VolumeCtl.Width = 80
        'specifies where the ticks are on the control
        VolumeCtl.TickStyle = TickStyle.BottomRight
        ' A frequency of 10 over 0 to 100 gives 11 tick marks. Arrow keys move the value by 1 and
        ' page keys move it by 5.
        VolumeCtl.TickFrequency = 10
        VolumeCtl.SmallChange = 1
        VolumeCtl.LargeChange = 5
        VolumeCtl.Orientation = Orientation.Horizontal
        VolumeCtl.Minimum = 0
        VolumeCtl.Maximum = 100
        'set last saved volume value
        If My.MySettings.Default.volume < 2 Then
            VolumeCtl.Value = 25
        Else
            VolumeCtl.Value = My.MySettings.Default.volume
        End If
        'this is the name you will give to look for when the form is closing
        VolumeCtl.Name = "VolumeCtl"
        VolumeCtl.Cursor = Cursors.Hand
        'don't allow the tab key to change the values
        VolumeCtl.TabStop = False
        'make this color value really stand-out - in this case LightBlue
        VolumeCtl.BackColor = Color.LightBlue

        'Insert the Slider into toolstrap
        'slot19 = filename textbox... slot 20-22 are buttons, dropbox, spacer
        'text value is set by prog
        ToolStrip1.Items.Insert(10, New ToolStripControlHost(VolumeCtl))

        'add tooltip to volume bar
        ToolTip1.SetToolTip(VolumeCtl, "Volume (shortcut u=UP  d=DOWN")

        'required to set the label text when the value changes
        AddHandler VolumeCtl.ValueChanged, AddressOf VolumeCtl_valuechanged
        AddHandler VolumeCtl.MouseLeave, AddressOf VolumeCtl_MouseLeave
        AddHandler VolumeCtl.MouseDown, AddressOf VolumeCtl_mousedown

        'initial phaser default set here
        PhaserEffectSelected = "Default"

        'make sure autosized progressbar is aligned
        MyProgressBar.AutoSize = False
        MyProgressBar.Dock = DockStyle.None
        MyProgressBar.Anchor = AnchorStyles.None
        MyProgressBar.Minimum = 0
        MyProgressBar.Maximum = 100
        MyProgressBar.BackColor = Color.LightBlue
        MyProgressBar.Name = "MyProgressBar"
        MyProgressBar.TabStop = False
        MyProgressBar.ForeColor = Color.GreenYellow ' is better on the yellow/blue scheme
        MyProgressBar.Cursor = Cursors.Hand
        MyProgressBar.Height = 10
        MyProgressBar.Width = 100
        MyProgressBar.Step = 1
        MyProgressBar.Style = ProgressBarStyle.Continuous
        ' This Size replaces the Height of 10 set above, so the bar ends up 100 by 4.
        MyProgressBar.Size = New System.Drawing.Size(100, 4)

        'Insert the progressbar into toolstrap
        'below seems to fix progressbar (which by default is rather odd)
        ToolStrip1.Items.Insert(9, New ToolStripControlHost(MyProgressBar))

        AddHandler MyProgressBar.MouseDown, AddressOf MyProgressBar_mousedown
        AddHandler MyProgressBar.MouseMove, AddressOf MyProgressBar_mousemove

        'handle any unhandled excepts in a try/catch might miss
        'it is more robust form error handler to the mix
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf Me.MYExHandler
        ' ThreadException covers exceptions raised on the UI thread, and the handler above covers
        ' the other threads.
        AddHandler Application.ThreadException, AddressOf Me.MYThreadHandler

        Me.Activate()

    End Sub
    ''' <summary>
    ''' Moves or shrinks the window so it sits inside the screen's working area, allowing for the
    ''' frame border, and saves every changed value.
    ''' </summary>
    Public Sub sizetofit()

        If (Me.Left < My.Computer.Screen.WorkingArea.Left - SystemInformation.FrameBorderSize.Width) Then
            ' Centers the window horizontally. For example, a working width of 1920, a border of 4
            ' and a window width of 1000 give (1920 + 4 - 1000) / 2 = 462.
            Me.Left = (My.Computer.Screen.WorkingArea.Width + SystemInformation.FrameBorderSize.Width - Me.Width) / 2
            If (Me.Left < 0) Then Me.Left = 0 ' make sure left side visible on screen
            ' The corrected position is written back to the settings so the next start begins from
            ' it.
            My.Settings.Item("WindowLeft") = Me.Left
        End If

        If (Me.Top < My.Computer.Screen.WorkingArea.Top - SystemInformation.FrameBorderSize.Height) Then
            Me.Top = (My.Computer.Screen.WorkingArea.Height + SystemInformation.FrameBorderSize.Height - Me.Height) / 2
            If (Me.Top < 0) Then Me.Top = 0 ' make sure top side visible on screen
            My.Settings.Item("WindowTop") = Me.Top
        End If

        ' A window running off the bottom is re-centered vertically. It is clamped to 0 if it is
        ' taller than the screen.
        If (Me.Top + Me.Height > My.Computer.Screen.WorkingArea.Height + SystemInformation.FrameBorderSize.Height) Then
            Me.Top = (My.Computer.Screen.WorkingArea.Height + SystemInformation.FrameBorderSize.Height - Me.Height) / 2
            If (Me.Top < 0) Then Me.Top = 0 ' make sure top side visible on screen
            My.Settings.Item("WindowTop") = Me.Top
        End If

        If (Me.Left + Me.Width > My.Computer.Screen.WorkingArea.Width + SystemInformation.FrameBorderSize.Width) Then
            Me.Left = (My.Computer.Screen.WorkingArea.Width + SystemInformation.FrameBorderSize.Width - Me.Width) / 2
            If (Me.Left < 0) Then Me.Left = 0 ' make sure left side visible on screen
            My.Settings.Item("WindowLeft") = Me.Left
        End If

        ' The window may be up to two border widths taller than the working area before it is
        ' clamped.
        If (Me.Height > My.Computer.Screen.WorkingArea.Height + SystemInformation.FrameBorderSize.Height * 2) Then
            Me.Height = My.Computer.Screen.WorkingArea.Height
            My.Settings.Item("WindowHeight") = Me.Height
        End If

        If (Me.Width > My.Computer.Screen.WorkingArea.Width + SystemInformation.FrameBorderSize.Width * 2) Then
            Me.Width = My.Computer.Screen.WorkingArea.Width
            My.Settings.Item("WindowWidth") = Me.Width
        End If

    End Sub

    ''' <summary>
    ''' Adds the YESNO cover column to table1 when it is absent, then marks each listed track by
    ''' whether its file has embedded cover art, saves, and shows the totals.
    ''' </summary>
    Public Sub Add_Cover_Column()
        'just use a datasheet to add in allmissing colums on the fly
        Dim myconnection As OleDbConnection = New OleDbConnection
        myconnection.ConnectionString = My.MySettings.Default.musicConnectionString
        myconnection.Open()
        Dim strSQLStmt As String
        strSQLStmt = "Select TOP 1 * from table1"
        Dim oleDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(strSQLStmt, myconnection)
        Dim dt As New DataTable()
        oleDataAdapter.Fill(dt)
        Dim columnIndex As Integer
        ' Filling from a TOP 1 query still brings in the table's columns when it has no rows, so
        ' this test works on an empty library.
        columnIndex = dt.Columns.IndexOf("cover")

        Dim cmd As OleDbCommand
        If columnIndex = -1 Then
            cmd = New OleDbCommand("ALTER TABLE table1 ADD COLUMN cover YESNO", myconnection)
            cmd.ExecuteNonQuery()
        Else
            'already exists
            dt.Dispose()
            dt = Nothing
            myconnection.Close()
            myconnection.Dispose()
            myconnection = Nothing
            ' Leaving here when the column already exists means the cover scan below runs only
            ' once, on the start that adds the column.
            Exit Sub
        End If
        dt.Dispose()
        dt = Nothing
        myconnection.Close()
        myconnection.Dispose()
        myconnection = Nothing

        'might want to update current library form... better to just close allong with kar updates
        Try
            ' The refill picks up the new cover column before the grid rows are written to.
            Table1TableAdapter.Fill(MusicDataSet.Table1)
        Catch
            Exit Sub
        End Try

        'now check whether a track has cover art
        If DataGridView1.RowCount = 0 Then Exit Sub 'empty db dont add in covers

        dbmessage.Show()
        ' Values run from 0 to RowCount - 1, so they always stay inside the maximum.
        dbmessage.ProgressBar1.Maximum = DataGridView1.RowCount
        ' Lets the dialog paint before the long scan blocks the UI thread.
        Application.DoEvents()
        Dim tracks_with_covers As Integer = 0
        Dim tracks_no_covers As Integer = 0
        Dim I As Integer = 0

        For I = 0 To DataGridView1.Rows.Count - 1
            dbmessage.ProgressBar1.Value = I
            Try
                'get cover data
                Dim tagfile As TagLib.File = TagLib.File.Create(DataGridView1.Item("filepath", I).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", I).Value)
                If tagfile.Tag.Pictures.Length >= 1 Then
                    ' A track counts as having a cover only if its first picture holds at least
                    ' one byte. An empty picture entry counts as no cover.
                    If tagfile.Tag.Pictures(0).Data.Count > 0 Then
                        tracks_with_covers = tracks_with_covers + 1
                        DataGridView1.Item("cover", I).Value = True
                    Else
                        tracks_no_covers = tracks_no_covers + 1
                        DataGridView1.Item("cover", I).Value = False
                    End If
                Else
                    tracks_no_covers = tracks_no_covers + 1
                    DataGridView1.Item("cover", I).Value = False
                End If
            Catch error_varible As Exception
                'deal with files that tag liberary dose not handle correctly 
                tracks_no_covers = tracks_no_covers + 1
                DataGridView1.Item("cover", I).Value = False
            End Try
        Next

        dbmessage.Label1.Text = "Saving database..."
        Application.DoEvents()
        'run save library code in librarysave.vb to write all new values to disk
        Call SaveLibrary()

        dbmessage.Close()
        SplashScreen1.SendToBack()
        MsgBox("Column 'Album Cover Art' has been added to the library." & vbCrLf & vbCrLf _
               & tracks_with_covers & " existing tracks have Album covers." & vbCrLf _
               & tracks_no_covers & " tracks do not have Album covers." & vbCrLf & vbCrLf _
               & "'Album Cover Art' editor icon is now available in the top toolbar to add/edit covers if required.", MsgBoxStyle.Information, "Album Cover Update...")

    End Sub
    ''' <summary>
    ''' Reports any exception that reached the application domain unhandled, with its message and
    ''' stack trace.
    ''' </summary>
    Private Sub MYExHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        'just a generic handler gives detailed error report, helps with tracking down the bug
        Dim ex As Exception = e.ExceptionObject
        Call SendError("MP3LP - Unhandled Exception." & vbCrLf & ex.Message & vbCrLf & ex.StackTrace)
    End Sub
    ''' <summary>
    ''' Reports an exception from the UI message loop with its message and stack trace.
    ''' </summary>
    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Call SendError("MP3LP - Unhandled Exception thread behind form." & vbCrLf & e.Exception.Message & vbCrLf & e.Exception.StackTrace)
    End Sub
#End Region

End Class
