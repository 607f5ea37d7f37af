Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Web
Imports System.Security.Cryptography
Imports System.Math
Imports System.Xml
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Imports System.Resources
Imports Microsoft.Win32
Imports System.Management


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        'this procedure will fill a temporary html message in with the users comments
        'and send it back to this application. This is used for the stats sender

        'Write the user comments in here
        Dim divs As HtmlElementCollection = WebBrowser1.Document.GetElementsByTagName("textarea")

        For Each div As HtmlElement In divs

            ' Only a textarea named "comments" receives the report. If the form has no such field,
            ' the send still goes ahead without the text.
            If div.GetAttribute("name") = "comments" Then
                div.SetAttribute("value", statstext)

            End If

        Next

        ' The send button is looked up by id below. A page without it, such as the result page
        ' after sending, is left alone.
        Dim divs2 As HtmlElementCollection = WebBrowser1.Document.GetElementsByTagName("input")

        For Each div2 As HtmlElement In divs2

            If div2.GetAttribute("name") = "subject" Then
                div2.SetAttribute("value", "MP3 Library Player Statistics")

            End If

        Next

        'click send button
        Dim sendbutton As HtmlElement = WebBrowser1.Document.GetElementById("sendbutton")
        If sendbutton IsNot Nothing Then sendbutton.InvokeMember("click")

    End Sub

    'stats report is activated by a timer at load, so if the date has arrived it will send a report in the background (it must find 
    'the internet connection first and also the users computer date has to be the same as the send date or more recent.
    Private Sub StatsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'only allow this to run once
        StatsTimer.Stop()
        ' The timer is stopped first so this check runs only once per launch, even if a later step
        ' is slow or throws.
        StatsTimer.Enabled = False

        'has the date arrived?
        If CDate(FormatDateTime(My.Settings.nextstatsdate, DateFormat.ShortDate)) <= CDate(FormatDateTime(Now, DateFormat.ShortDate)) Then
            'can it find an internet connection
            If My.Computer.Network.IsAvailable Then
                'if network cable connected do ping test
                Try
                    ' Only a clean False from Ping stops the report. If Ping throws, the exception
                    ' is swallowed and the report still goes ahead.
                    If Not My.Computer.Network.Ping("www.playerstats.example", timeout) Then
                        'no ping, so no connection
                        Exit Sub
                    End If
                Catch
                End Try

                'continue, computer is connected to the internet
                statstext = "MP3 Library Player Statistics" + vbCrLf + vbCrLf

                'get variables
                Dim search As ManagementObjectSearcher
                Dim mocollection As ManagementObjectCollection
                Dim mo As ManagementObject

                'Date
                Dim tday As String
                Try
                    ' The date is written as day/month/year with a 24-hour time. If Now cannot be
                    ' read back as a date, the catch writes it in its default form instead.
                    tday = Format(DateTime.Parse(Now), "dd/MM/yyyy HH:mm:ss")
                    statstext = statstext & "Date: " & tday & vbCrLf
                Catch
                    statstext = statstext & "Date: " & Now & vbCrLf
                End Try

                'OS and version
                Try
                    statstext = statstext & "Operating system: " & My.Computer.Info.OSFullName & " (" & My.Computer.Info.OSVersion.ToString & ")" + vbCrLf
                Catch
                End Try

                'OS service pack details
                Try
                    statstext = statstext & System.Environment.OSVersion.ServicePack.ToString + vbCrLf
                Catch
                End Try

                'dotnet version
                Try
                    statstext = statstext & ".Net Run Time: " & System.Environment.Version.ToString & vbCrLf
                Catch
                End Try

                Try
                Catch
                End Try

                'processor
                statstext = statstext & "Processor/s:"
                Dim speed As String
                speed = ""
                Try

                    search = New ManagementObjectSearcher("Select * from Win32_Processor")
                    mocollection = search.Get()
                    For Each mo In mocollection
                        statstext = statstext + vbCrLf & mo("Name") & ". Clock speed: Current=" & mo("CurrentClockSpeed") & " MHz, Maximum=" & mo("MaxClockSpeed") & " MHz"

                    Next
                Catch
                End Try
                statstext = statstext + vbCrLf

                'ram
                Try
                    'Gb/Mb is used on sizes depending on if the amount is less that 1Gb
                    Dim totram As Integer
                    Dim freeram As Integer
                    ' Bytes are divided by 1024 twice to get Mb. For example, 536,870,912 bytes is
                    ' 512, which prints as "512Mb", and 8,589,934,592 bytes is 8192, which is not
                    ' under 1024, so it prints as "8.0Gb".
                    totram = CInt(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024)
                    freeram = CInt(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024)
                    If totram < 1024 Then
                        statstext = statstext & "Total RAM: " & Format(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024, "##") & "Mb" & vbCrLf
                    Else
                        statstext = statstext & "Total RAM: " & Format(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024 / 1024, "##.0") & "Gb" & vbCrLf
                    End If
                    If freeram < 1024 Then
                        statstext = statstext & "Free RAM: " & Format(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024, "##") & "Mb" & vbCrLf
                    Else
                        statstext = statstext & "Free RAM: " & Format(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024 / 1024, "##.0") & "Gb" & vbCrLf
                    End If
                Catch
                End Try

                'screen resolution
                Try
                    statstext = statstext & "Screen Resolution: " & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width & "x" & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height & vbCrLf + vbCrLf
                Catch
                End Try


                '## Program info
                'version
                Try
                    statstext = statstext & "Version: " & My.Application.Info.Version.ToString & vbCrLf
                Catch
                End Try

                'installation date 
                Try
                    Dim folderinfo As System.IO.FileInfo

                    ' The creation time of the application's base folder is reported as the
                    ' install date.
                    folderinfo = New System.IO.FileInfo(System.AppDomain.CurrentDomain.BaseDirectory)

                    Dim finstalled As String
                    finstalled = Format(DateTime.Parse(folderinfo.CreationTime), "dd/MM/yyyy HH:mm:ss")
                    statstext = statstext & "Installed: " & finstalled & vbCrLf
                Catch

                    Dim folderinfo As System.IO.FileInfo

                    folderinfo = New System.IO.FileInfo(System.AppDomain.CurrentDomain.BaseDirectory)
                    statstext = statstext & "Installed: " & folderinfo.CreationTime & vbCrLf
                End Try

                'usage
                Try
                    statstext = statstext & "Usage: " & My.Settings.usage & vbCrLf
                Catch

                End Try

                'install dir
                Try
                    statstext = statstext & "Install folder: " & System.AppDomain.CurrentDomain.BaseDirectory & vbCrLf
                Catch
                End Try

                'music library
                Try
                    ' No line break is added here. The MP3/iTune breakdown below continues this
                    ' same line. An empty library jumps past the breakdown and the playlist count.
                    statstext = statstext & "Total Tracks: " & Table1BindingSource.Count
                    If Table1BindingSource.Count = 0 Then
                        GoTo nolibrary
                    End If
                Catch
                End Try

                Try
                    Dim mp3total As Integer = 0
                    Dim mp4total As Integer = 0
                    Dim lyrtotal As Integer = 0
                    Dim biototal As Integer = 0
                    Dim musdate As String
                    Dim lastplayed As String
                    Dim dvt As DataView = New DataView(MusicDataSet.Table1)

                    ' DataView LIKE uses * as its wildcard. Count is worked out again after each
                    ' new RowFilter.
                    dvt.RowFilter = "mpegtype LIKE 'MPEG*'"
                    mp3total = dvt.Count

                    dvt.RowFilter = "mpegtype LIKE 'MP4*'"
                    mp4total = dvt.Count


                    ' Comparing with an empty string counts only rows whose text is not empty.
                    ' Null rows fail the comparison and are not counted.
                    dvt.RowFilter = "lyrics > ''"
                    lyrtotal = dvt.Count

                    dvt.RowFilter = "bio > ''"
                    biototal = dvt.Count

                    ' The filter is cleared before sorting so that row 0 is the most recently
                    ' played track across the whole table. Row 0 throws if the view is empty, and
                    ' the outer catch then drops this whole block.
                    dvt.RowFilter = ""
                    dvt.Sort = "lastplayed DESC"
                    musdate = dvt(0).Item("lastplayed").ToString
                    lastplayed = dvt(0).Item("artist").ToString + " - " + dvt(0).Item("title").ToString

                    ' The breakdown counts are only written after every filter and the sort have
                    ' succeeded, so a failure leaves out the whole breakdown.
                    statstext = statstext & " (MP3: " & mp3total & " / "
                    statstext = statstext + "iTune: " & mp4total & ")" + vbCrLf
                    'ust last played
                    Try
                        Dim dtday As String
                        dtday = Format(DateTime.Parse(musdate), "dd/MM/yyyy HH:mm:ss")
                        statstext = statstext & "Last played: " & dtday & " (" + lastplayed + ")" + vbCrLf
                    Catch
                        statstext = statstext & "Last played: " & musdate & " (" + lastplayed + ")" + vbCrLf
                    End Try
                    statstext = statstext + "Lyrics: " & lyrtotal & vbCrLf
                    statstext = statstext + "Biography: " & biototal & vbCrLf
                Catch
                End Try

                'playlists
                Try
                    statstext = statstext & "Playlists tracks: " & Table2BindingSource.Count & vbCrLf
                Catch
                End Try

nolibrary:
                Me.Cursor = Cursors.Default

                '## Upload the statistics

                Try
                    ' Navigate returns before the page loads. The text is sent later from
                    ' DocumentCompleted, so statstext must be complete before this call.
                    WebBrowser1.Navigate("http://www.playerstats.example/form.html")
                Catch
                End Try

                Me.Cursor = Cursors.Default

                'increment nextstats date by 3 months and save it
                Try
                    ' The date moves on by one quarter from the stored date, not from today. It
                    ' moves even if the upload never finishes. If the stored date is several
                    ' quarters behind, each launch sends one report and moves it by one quarter.
                    My.Settings.nextstatsdate = DateAdd(DateInterval.Quarter, 1, My.Settings.nextstatsdate)
                    My.Settings.Save()
                Catch ex As Exception
                    MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
                End Try

            End If

        End If

    End Sub

    Private Sub VersionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If My.Computer.Network.IsAvailable Then
            'if network cable connected do ping test
            Try
                ' As with the stats check, an exception from Ping is swallowed and the version
                ' check carries on.
                If Not My.Computer.Network.Ping("www.playerstats.example", timeout) Then
                    'no ping, so no connection
                    VersionTimer.Stop()
                    VersionTimer.Enabled = False
                    ' "prefs" marks a check the user started. Messages are shown only then, and
                    ' automatic checks stay silent.
                    If versionsender = "prefs" Then
                        MsgBox("No internet connection.", MsgBoxStyle.Information, "No internet...")
                    End If
                    Exit Sub
                End If
            Catch

            End Try
        Else
            VersionTimer.Stop()
            VersionTimer.Enabled = False
            If versionsender = "prefs" Then
                MsgBox("No internet network detected.", MsgBoxStyle.Information, "No network...")
            End If
            Exit Sub

        End If

        'stop timer
        VersionTimer.Stop()
        ' Stopping here makes each timer start do at most one download.
        VersionTimer.Enabled = False

        'make a dictionary
        Dim bgItems As New Dictionary(Of Single, Single)

        'get the version number and see if it is more that the current version

        'download the new version data

        Try

            'this clears the cache
            System.Net.HttpWebRequest.DefaultCachePolicy = New Cache.RequestCachePolicy(Cache.RequestCacheLevel.Revalidate)
            ' Create a new XmlDocument 
            Dim doc As New XmlDocument()
            ' Load data 
            Dim xmlsettings As New XmlReaderSettings()
            ' DTDs in the downloaded file are refused, so entity declarations in it are never
            ' expanded.
            xmlsettings.DtdProcessing = DtdProcessing.Prohibit
            Using reader As XmlReader = XmlReader.Create("http://www.playerstats.example/mp3player/version.xml", xmlsettings)
                doc.Load(reader)
            End Using
            ' Every child of <versions> overwrites the same four fields, so the last node is the
            ' one used. Val gives 0 for text that is not numeric.
            For Each node As XmlNode In doc("versions")
                versxml1 = Val(node("main").InnerXml)
                versxml2 = Val(node("secondary").InnerXml)
                versxml3 = Val(node("build").InnerXml)
                versxml4 = Val(node("revision").InnerXml)
            Next node

            If My.Application.Info.Version < New System.Version(versxml1, versxml2, versxml3, versxml4) Then

                My.Forms.update.ShowDialog()
            Else

                If versionsender = "prefs" Then
                    MsgBox("MP3 Library Player version is up to date.", MsgBoxStyle.Information, "Update Check")
                Else
                    Me.Focus()
                End If
            End If
        Catch ex As System.Exception
            If versionsender = "prefs" Then
                MsgBox("The update check failed: " & ex.Message, MsgBoxStyle.Exclamation, "Update Check")
            End If
        End Try

    End Sub

    Private Sub ToolStripLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'set the control to the top of the toolstrip where it will not be seen when the videoview is active

        MyProgressBar.Top = ProgressTopMargin

        VolumeCtl.Top = VolTopMargin

        fittoolstriphelpitem()

    End Sub

    Sub Modify_Db()

        'change the filename and filepath length to unlimited to enable the database for use in mono
        Dim oleDbConnection3 As OleDbConnection = New OleDbConnection()
        oleDbConnection3.ConnectionString = My.Settings.musicConnectionString
        oleDbConnection3.Open()

        Dim tables As DataTable = oleDbConnection3.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "Table1", "filename"})
        ' Item 13 of the OLE DB Columns schema rowset is CHARACTER_MAXIMUM_LENGTH. The restriction
        ' array is catalog, schema, table, column. Rows(0) throws if table1 has no filename
        ' column.
        Dim datawidth As Int64 = tables.Rows(0).Item(13)

        'if datawidth is already set to 512 or if length is already correct then ignore
        If datawidth <> 255 Then
            oleDbConnection3.Close()
            oleDbConnection3.Dispose()
            Exit Sub
        End If

        Dim table As New DataTable()
        Dim sql1 As String = "Select TOP 1 * from table1"
        Dim adapter As New OleDbDataAdapter(sql1, oleDbConnection3)
        adapter.fill(table)

        Dim command As OleDbCommand
        ' Each column is widened to memo so file names and paths are no longer held to 255
        ' characters.
        command = New OleDbCommand("ALTER TABLE table1 ALTER COLUMN filename memo", oleDbConnection3)
        command.executenonquery()
        command = New OleDbCommand("ALTER TABLE table1 ALTER COLUMN filepath memo", oleDbConnection3)
        command.executenonquery()
        table.Dispose()
        oleDbConnection3.Close()
        oleDbConnection3.Dispose()

        Dim oleDbConnection4 As OleDbConnection
        oleDbConnection4 = New OleDbConnection()
        oleDbConnection4.ConnectionString = My.Settings.musicConnectionString
        oleDbConnection4.Open()

        Dim table2 As New DataTable()
        Dim sql3 As String = "Select TOP 1 * from table2"
        Dim adapter2 As New OleDbDataAdapter(sql3, oleDbConnection4)
        adapter2.fill(table2)

        Dim command2 As OleDbCommand
        command2 = New OleDbCommand("ALTER TABLE table2 ALTER COLUMN filename memo", oleDbConnection4)
        command2.executenonquery()
        command2 = New OleDbCommand("ALTER TABLE table2 ALTER COLUMN path memo", oleDbConnection4)
        command2.executenonquery()
        table2.Dispose()
        oleDbConnection4.Close()
        oleDbConnection4.Dispose()


    End Sub

    Sub Add_Kar_Column()
        'add karaoke yes/no and Karaoke lyric times text fields to database if they do not exist
        Dim oleDbConnection6 As OleDbConnection = New OleDbConnection()
        oleDbConnection6.ConnectionString = My.Settings.musicConnectionString
        oleDbConnection6.Open()

        Dim table As New DataTable()
        Dim sql1 As String = "Select TOP 1 * from table1"
        Dim adapter As New OleDbDataAdapter(sql1, oleDbConnection6)
        adapter.fill(table)

        Dim index As Integer
        index = table.Columns.IndexOf("karaoke")

        ' If the karaoke column already exists, the method ends here. The karaoketimes check and
        ' the .lyr import run only on the launch that adds the karaoke column.
        If index = -1 Then
            Dim command As OleDbCommand
            command = New OleDbCommand("ALTER TABLE table1 ADD COLUMN karaoke YESNO", oleDbConnection6)
            command.executenonquery()
        Else
            table.Dispose()
            oleDbConnection6.Close()
            oleDbConnection6.Dispose()
            Exit Sub
        End If

        ' The column list comes from the Fill done before the ALTER above, so it shows the schema
        ' as it was at the start.
        index = table.Columns.IndexOf("karaoketimes")

        If index = -1 Then
            Dim command As OleDbCommand
            command = New OleDbCommand("ALTER TABLE table1 ADD COLUMN karaoketimes memo", oleDbConnection6)
            command.executenonquery()
        End If

        table.Dispose()
        oleDbConnection6.Close()
        oleDbConnection6.Dispose()
        Dim karlist As Integer
        Dim prevcheck As Integer
        ' A library older than the cover column gets it first, so that the refill below works.
        Add_Cover_Column()

        Try
            ' The dataset is filled again so the grid has the new columns before values are
            ' written into them.
            Table1TableAdapter.Fill(MusicDataSet.Table1)
        Catch
            Exit Sub
        End Try

        'check if any karaoke lyrics (*.lyr) text files exit with same name as the music file
        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        karlist = 0
        prevcheck = 0

        'Iterate through the rows of the dgv
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' The last three characters are removed and "lyr" is added. For example, "song.mp3"
            ' becomes "song.lyr". The filepath value must end with a folder separator because it
            ' is joined on directly.
            Dim lyrfile = Strings.Left(DataGridView1.Item("FilenameDataGridViewTextBoxColumn", i).Value, DataGridView1.Item("FilenameDataGridViewTextBoxColumn", i).Value.length - 3)
            lyrfile = DataGridView1.Item("filepath", i).Value & lyrfile & "lyr"
            If My.Computer.FileSystem.FileExists(lyrfile) Then
                Dim karcontent As String = My.Computer.FileSystem.ReadAllText(lyrfile)
                DataGridView1.Item("karaoketimes", i).Value = karcontent
                karlist = karlist + 1
                DataGridView1.Item("karaoke", i).Value = True
                'delete the file
                Try
                    ' The .lyr file is deleted only after its text is in the grid. Deletion errors
                    ' are ignored, and the file still counts as imported.
                    FileIO.FileSystem.DeleteFile(lyrfile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                Catch
                End Try

            End If
        Next
        ' The grid changes are saved before the message reports how many files were deleted.
        SaveLibrary()

        If karlist > 0 Then
            MsgBox("Your Karaoke timing files (*.lyr) have been incorporated into the library database. (" & karlist & " redundant files have been deleted to the recycle bin)", MsgBoxStyle.Information, "Karaoke update...")
        End If
    End Sub


    Private Sub SelectFirstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'select the first row in the library
        Dim rowcnt As Integer = DataGridView1.Rows.Count

        ' The empty check keeps the row index in range. The same check applies to the last row
        ' below.
        If rowcnt <> 0 Then
            DataGridView1.CurrentCell = DataGridView1("ArtistDataGridViewTextBoxColumn", 0)
        End If
    End Sub

    Private Sub SelectLastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'select the last row in the library
        Dim rowcnt As Integer = DataGridView1.Rows.Count
        If rowcnt <> 0 Then
            DataGridView1.CurrentCell = DataGridView1("ArtistDataGridViewTextBoxColumn", rowcnt - 1)
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'create a new instance of the loop dialog
        If sample_loop.CanFocus = False Then
            sample_loop.Show()

        Else
            sample_loop.Close()
        End If

    End Sub

    Private Sub PlayListsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoSidePanel("playlist")
    End Sub


End Class
