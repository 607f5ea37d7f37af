Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one long-lived UI thread, as the program's default form instances live on the
''' thread that made them, and closes any modal dialog or message box that comes up meanwhile,
''' keeping its text in Dialogs.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly worker As Thread = StartWorker()
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>What to answer the next dialogs with: the text of a button to press, after
    ''' "text|" has been typed into the dialog's text box (a file dialog's file name).</summary>
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>Looks at each modal dialog before it is answered or closed.</summary>
    Public Inspect As Action(Of Form)

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each action As Action In work.GetConsumingEnumerable()
                                    action()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Dim closer As New System.Windows.Forms.Timer With {.Interval = 300}
                         AddHandler closer.Tick, AddressOf CloseDialogs
                         closer.Start()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             Inspect = Nothing
                             Global.mp3player.My.Forms.Form1 = Nothing
                             closer.Dispose()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).Reverse().Take(1).ToList()
            If f.Modal Then
                Dim message As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Dialogs.Add(f.Text & ": " & If(message Is Nothing, String.Join(" ", AllControls(f).Select(Function(c) c.Text)), CStr(message.GetValue(f))))
                If Inspect IsNot Nothing Then Inspect(f)
                If Answers.Count > 0 Then
                    Dim answer As String = Answers.Dequeue()
                    If answer.Contains("|") Then
                        Dim boxes As IEnumerable(Of Control) = AllControls(f).OfType(Of TextBox)().Where(Function(b) Not TypeOf b.Parent Is UpDownBase)
                        If Not boxes.Any() Then boxes = AllControls(f).OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        boxes.OrderBy(Function(b) b.PointToScreen(Point.Empty).Y).First().Text = answer.Split("|"c)(0)
                        answer = answer.Split("|"c)(1)
                    End If
                    Dim button As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
                    If button IsNot Nothing Then
                        f.BeginInvoke(New Action(AddressOf button.PerformClick))
                        Continue For
                    End If
                End If
                f.Close()
            End If
        Next
    End Sub

    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>A left mouse click at the point of the control.</summary>
    Public Sub Click(ByVal control As Control, ByVal x As Integer, ByVal y As Integer)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        For Each handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            CallPrivate(control, handler, press)
        Next
    End Sub

    ''' <summary>Lets the program's timers and events run for the given time.</summary>
    Public Sub Wait(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Calls a member of the program that the program itself calls from an event.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function
End Module

''' <summary>A music.mdb of its own for each test, in a new folder that the program reads as its
''' data directory.</summary>
Public Module Library
    Public ReadOnly DataFolder As String = IO.Path.GetDirectoryName(GetType(Library).Assembly.Location) & IO.Path.DirectorySeparatorChar & "data" & IO.Path.DirectorySeparatorChar

    Public Function NewDatabase(Optional ByVal schema As String = Nothing) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Execute(If(schema, IO.File.ReadAllText(DataFolder & "music.sql")))
        Return folder
    End Function

    ''' <summary>Runs SQL on the music.mdb of the data directory, as another program would.</summary>
    Public Sub Execute(ByVal sql As String)
        Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "music.mdb") & ";Version=3")
            db.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, db)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Puts Debian's lame beside the program as the lame.exe it looks for.</summary>
    Public Sub LinkEncoder()
        Dim lame As String = IO.Path.Combine(Global.mp3player.My.MyProject.Application.Info.DirectoryPath, "lame.exe")
        If Not IO.File.Exists(lame) Then Process.Start("ln", "-s /usr/bin/lame """ & lame & """").WaitForExit()
    End Sub

    ''' <summary>Puts the program's plugins folder where the test runner's program folder is.</summary>
    Public Sub LinkPlugins()
        Dim plugins As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins")
        If Not IO.Directory.Exists(plugins) Then Process.Start("ln", "-s """ & IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "plugins") & """ """ & plugins & """").WaitForExit()
    End Sub

    ''' <summary>Copies the test MP3 into the folder under the name given.</summary>
    Public Function CopyTrack(ByVal folder As String, ByVal name As String) As String
        Dim file As String = IO.Path.Combine(folder, name)
        IO.File.Copy(DataFolder & "tone.mp3", file, True)
        Return file
    End Function
End Module

''' <summary>The main window as the program starts it, on a library of its own.</summary>
Public Module Program
    Public Function Start(Optional ByVal musicFolder As String = Nothing) As Form1
        Dim folder As String = Library.NewDatabase()
        Global.mp3player.My.Settings.mp3path = If(musicFolder, folder)
        Global.mp3player.My.Settings.Save()
        Global.mp3player.My.MySettings.Default.Item("DataGridViewFormColumns") = Nothing
        Dim main As Form1 = Reopen()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Closes the main window and starts a new one, with the new volume and
    ''' progress controls that a new start of the program has.</summary>
    Public Function Reopen() As Form1
        Global.mp3player.My.Forms.Form1 = Nothing
        Global.mp3player.Module1.VolumeCtl = New TrackBar
        Global.mp3player.Module1.MyProgressBar = New ProgressBar
        Dim main As Form1 = Global.mp3player.My.Forms.Form1
        main.Show()
        Return main
    End Function

    ''' <summary>A library of the given tracks (copies of the test MP3), scanned in.</summary>
    Public Function StartWithTracks(ByVal ParamArray names As String()) As Form1
        Dim music As String = IO.Path.Combine(IO.Path.GetTempPath(), "mp3player-music-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(music)
        For Each name As String In names
            Library.CopyTrack(music, name)
        Next
        Dim main As Form1 = Start(music)
        Scan(main)
        main.DataGridView1.Sort(main.FilenameDataGridViewTextBoxColumn, System.ComponentModel.ListSortDirection.Ascending)
        main.DataGridView1.CurrentCell = main.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 0)
        Return main
    End Function

    ''' <summary>Opens Options from the toolbar and presses one of its buttons.</summary>
    Public Sub FromOptions(ByVal main As Form1, ByVal button As String)
        Ui.Answers.Enqueue(button)
        Ui.CallPrivate(main, "ToolStripButton12_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Scans the music folder with the toolbar's Scan button.</summary>
    Public Sub Scan(ByVal main As Form1)
        main.ToolStripButton1_Click(main.ToolStripButton1, EventArgs.Empty)
    End Sub
End Module
