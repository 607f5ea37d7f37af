' Imports a playlist file (M3U or iTunes XML) as a new named playlist, and exports the current
' playlist as an extended M3U file. Import builds a unique playlist name from the file name, adds
' it to ListBox1 and ToolStripLabel2, and clears PlaylistGrid. It then matches each track's file
' name against MusicDataSet.Table1 and adds each found, non-duplicate track to both the grid and
' table2, which Table2TableAdapter then saves. The form-level playcnt supplies each row's sort
' order and is reset for every import. Export writes the grid rows to a file named after
' ToolStripLabel2.Text, and the remaining handlers manage DataGridView1 filter headers and
' playlist closing.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports one playlist file as a new playlist, which becomes the one shown in PlaylistGrid.
    ''' Tracks are taken only when their file name already exists in the music library table.
    ''' </summary>
    Private Sub ImportPlaylistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportPlaylistToolStripMenuItem.Click
        Dim loadfile As New OpenFileDialog
        Dim plbuff As Integer
        Dim skipcheck As Boolean
        Dim extension As String
        Dim droplen As Integer
        Dim newrow As DataRow
        Dim buildstr As String
        Dim filepath As String
        Dim filename As String
        Dim found As Boolean
        Dim row As DataRow
        Dim loadrow As DataGridViewRow
        Dim songartist As String
        Dim songtitle As String
        Dim str As String

        ' An empty mp3path setting falls back to the user's Personal (Documents) folder as the
        ' starting directory.
        If My.Settings.mp3path = "" Then
            loadfile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Else
            loadfile.InitialDirectory = My.Settings.mp3path
        End If

        loadfile.Filter = "Play Lists |*.m3u;*.xml; |M3U Play Lists (*.m3u)|*.m3u|iTunes XML Play Lists (*.xml)|*.xml"
        loadfile.FilterIndex = 1
        loadfile.Title = "Select Play List to Import..."
        loadfile.FileName = ""
        loadfile.Multiselect = False
        loadfile.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, so nothing is created.
        If loadfile.FileName = "" Then Exit Sub

        ' extension holds the playlist's extension here. Inside the read loops it is reused for
        ' each track's extension, after the choice between the XML and M3U branches has
        ' already been made.
        extension = LCase(IO.Path.GetExtension(loadfile.FileName))
        ' The extension is lower-cased first, so ".M3U" and ".XML" are accepted as well.
        If extension <> ".m3u" And extension <> ".xml" Then
            MsgBox("Selected file is Not a play list file that 'MP3 Library Player' can import!", MsgBoxStyle.Information, "Incorrect format...")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' The playlist name comes from the file name with path, wildcard, quote and punctuation
        ' characters stripped and a cap of 28 characters. The export handler reuses this name as a
        ' file name, so the stripping keeps names created here usable on disk.
        buildstr = IO.Path.GetFileNameWithoutExtension(loadfile.FileName)
        buildstr = buildstr.Replace("\", "")
        buildstr = buildstr.Replace("/", "")
        buildstr = buildstr.Replace("&", "")
        buildstr = buildstr.Replace("*", "")
        buildstr = buildstr.Replace("^", "")
        buildstr = buildstr.Replace("$", "")
        buildstr = buildstr.Replace("£", "")
        buildstr = buildstr.Replace("?", "")
        buildstr = buildstr.Replace(">", "")
        buildstr = buildstr.Replace("<", "")
        buildstr = buildstr.Replace("|", "")
        buildstr = buildstr.Replace(":", "")
        buildstr = buildstr.Replace(Chr(34), "")
        buildstr = buildstr.Replace("'", "")
        buildstr = buildstr.Replace("%", "")
        buildstr = buildstr.Replace(",", "")
        buildstr = buildstr.Replace(".", "")
        If buildstr.Length > 28 Then buildstr = Strings.Left(buildstr, 28)

        ' Makes the name unique against ListBox1, ignoring case. On a clash a counter is appended
        ' and the whole list is rescanned. For example, "Rock" taken gives "Rock1", and if "Rock1"
        ' is also taken the counter is appended again, giving "Rock12". A name already 28 or more
        ' characters long is cut to 27 before each append.
        droplen = 0
        If ListBox1.Items.Count <> 0 Then
            Do
                For plbuff = 0 To ListBox1.Items.Count - 1
                    If LCase(ListBox1.Items(plbuff.ToString)) = LCase(buildstr) Then
                        If buildstr.Length >= 28 Then
                            buildstr = Strings.Left(buildstr, 27)
                        End If
                        droplen = droplen + 1
                        buildstr = buildstr & droplen
                        Continue Do
                    End If
                Next
                Exit Do
            Loop
        End If
        ' Proper-casing happens after the uniqueness check, which is safe because that check
        ' ignores case.
        buildstr = StrConv(buildstr, VbStrConv.ProperCase)
        ListBox1.Items.Add(buildstr)
        ToolStripLabel2.Text = buildstr
        ' The grid is cleared, so the duplicate checks below only see rows added during this
        ' import.
        PlaylistGrid.Rows.Clear()

        skipcheck = False
        songartist = ""
        plbuff = 0
        droplen = 0
        songtitle = ""
        filepath = ""
        filename = ""

        ' Resetting playcnt makes the new playlist's sortorder values start at 1.
        playcnt = 0

        ' XML branch: only lines containing the Location key are used, and each must carry its
        ' string value on the same line.
        If extension = ".xml" Then
            Using myReader As New StreamReader(loadfile.FileName)
            Dim line As String

            Do While myReader.EndOfStream = False
                line = Trim(myReader.ReadLine())
                If line = "" Then Continue Do

                If line.Contains("<key>Location</key>") Then
                    filepath = ""
                    filename = ""
                    songartist = ""
                    songtitle = ""

                    str = line
                    str = str.Replace("<key>Location</key>", "")
                    str = str.Replace("<string>", "")
                    str = str.Replace("</string>", "")
                    str = str.Replace("file://localhost/", "")
                    str = str.Replace("%20", " ")
                    str = str.Replace("/", IO.Path.DirectorySeparatorChar)

                    ' InStrRev returns 0 when there is no separator, and then Mid takes the whole
                    ' string as the file name. The entry is skipped only if it also has fewer than
                    ' 5 characters.
                    plbuff = InStrRev(str, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                    If plbuff = 0 AndAlso str.Length < 5 Then Continue Do
                    filename = Mid(str, plbuff + 1)

                    extension = LCase(IO.Path.GetExtension(filename))
                    If extension <> ".mp3" And extension <> ".m4a" Then
                        Continue Do
                    End If

                    ' The lookup uses the file name alone, ignoring case, and the first matching
                    ' library row wins. Artist, title and folder come from the library, not from
                    ' the playlist, so a playlist made on another machine still resolves wherever
                    ' the file name is in the library.
                    found = False
                    For Each row In MusicDataSet.Table1.Rows
                        If LCase(row.Item("filename")) = LCase(filename) Then
                            found = True
                            songartist = row.Item("artist")
                            songtitle = row.Item("title")
                            filepath = row.Item("filepath")
                            Exit For
                        End If
                    Next
                    If found = False Then Continue Do

                    ' A track is skipped only when artist, title, file name, path and playlist ID
                    ' all match an existing grid row, so the same file can appear once per import.
                    For Each loadrow In PlaylistGrid.Rows
                        If LCase(loadrow.Cells("artist").Value) = LCase(songartist) Then
                            If LCase(loadrow.Cells("title").Value) = LCase(songtitle) Then
                                If LCase(loadrow.Cells("filename").Value) = LCase(filename) Then
                                    If LCase(loadrow.Cells("path").Value) = LCase(filepath) Then
                                        If loadrow.Cells("ID").Value = ToolStripLabel2.Text Then
                                            Continue Do
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' The grid's column order is artist, title, path, filename, ID, sort order.
                    ' The table2 row carries the same values, keeping the grid and the stored
                    ' playlist in step.
                    playcnt = playcnt + 1
                    PlaylistGrid.Rows.Add(songartist, songtitle, filepath, filename, ToolStripLabel2.Text, playcnt)
                    newrow = MusicDataSet.Tables("table2").NewRow
                    newrow.Item("sortorder") = playcnt
                    newrow.Item("artist") = songartist
                    newrow.Item("title") = songtitle
                    newrow.Item("path") = filepath
                    newrow.Item("filename") = filename
                    newrow.Item("ID") = ToolStripLabel2.Text
                    MusicDataSet.Tables("table2").Rows.Add(newrow)

                End If

            Loop
            End Using
            ' Validate and EndEdit commit any pending edit through the binding source before the
            ' adapter writes the added table2 rows.
            Me.Validate()
            Me.Table2BindingSource.EndEdit()
            Table2TableAdapter.Update(Me.MusicDataSet.Tables("table2"))
        Else
            ' exflag records whether an #EXTM3U header has been seen, which switches parsing from
            ' plain to extended M3U.
            Dim exflag As Boolean = False
            If extension = ".m3u" Then
                Using myReader As New StreamReader(loadfile.FileName)
                Dim line As String

                Do While myReader.EndOfStream = False
                    line = Trim(myReader.ReadLine())

                    If line = "" Then Continue Do

                    If line = "#EXTM3U" Then
                        exflag = True
                        Continue Do
                    End If

                    ' In a plain M3U file (no header yet), every non-comment line is treated as a
                    ' track path. In an extended file, only the line after an #EXTINF line is.
                    If exflag = False Then skipcheck = True

                    If exflag = False Then
                        If Strings.Left(line, 1) = "#" Then Continue Do
                    End If

                    If skipcheck = True Then

                        filepath = ""
                        filename = ""
                        songartist = ""
                        songtitle = ""

                        If line = "" Then
                            skipcheck = False
                            Continue Do
                        End If

                        ' As in the XML branch, a line without a separator is used whole as the
                        ' file name unless it has fewer than 5 characters.
                        plbuff = InStrRev(line, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                        If plbuff = 0 AndAlso line.Length < 5 Then
                            skipcheck = False
                            Continue Do
                        End If
                        filename = Mid(line, plbuff + 1)

                        extension = LCase(IO.Path.GetExtension(filename))
                        If extension <> ".mp3" And extension <> ".m4a" Then
                            skipcheck = False
                            Continue Do
                        End If

                        found = False
                        For Each row In MusicDataSet.Table1.Rows
                            If LCase(row.Item("filename")) = LCase(filename) Then
                                found = True
                                songartist = row.Item("artist")
                                songtitle = row.Item("title")
                                filepath = row.Item("filepath")
                                Exit For
                            End If
                        Next
                        If found = False Then
                            skipcheck = False
                            Continue Do
                        End If

                        For Each loadrow In PlaylistGrid.Rows
                            If LCase(loadrow.Cells("artist").Value) = LCase(songartist) Then
                                If LCase(loadrow.Cells("title").Value) = LCase(songtitle) Then
                                    If LCase(loadrow.Cells("filename").Value) = LCase(filename) Then
                                        If LCase(loadrow.Cells("path").Value) = LCase(filepath) Then
                                            If loadrow.Cells("ID").Value = ToolStripLabel2.Text Then
                                                skipcheck = False
                                                Continue Do
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        playcnt = playcnt + 1
                        PlaylistGrid.Rows.Add(songartist, songtitle, filepath, filename, ToolStripLabel2.Text, playcnt)
                        newrow = MusicDataSet.Tables("table2").NewRow
                        newrow.Item("sortorder") = playcnt
                        newrow.Item("artist") = songartist
                        newrow.Item("title") = songtitle
                        newrow.Item("path") = filepath
                        newrow.Item("filename") = filename
                        newrow.Item("ID") = ToolStripLabel2.Text
                        MusicDataSet.Tables("table2").Rows.Add(newrow)


                        ' Clearing skipcheck means that, in extended mode, the next path is read
                        ' only after another #EXTINF line.
                        skipcheck = False
                        Continue Do
                    Else
                        ' In extended mode, any line other than #EXTINF and the path that follows
                        ' it is ignored.
                        If line.Contains("#EXTINF:") Then
                            skipcheck = True
                        End If
                    End If
                Loop
                End Using
                Me.Validate()
                Me.Table2BindingSource.EndEdit()
                Table2TableAdapter.Update(Me.MusicDataSet.Tables("table2"))
            End If
        End If

        Cursor = Cursors.Default

        ' Called once for either file type, after the import has finished and the cursor is
        ' restored.
        DoPlayTime()

    End Sub

    ''' <summary>
    ''' Writes the loaded playlist to "&lt;name&gt;.m3u" in a chosen folder, taking rows in the
    ''' grid's current display order.
    ''' </summary>
    Private Sub ExportPlaylistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportPlaylistToolStripMenuItem.Click

        ' ToolStripLabel2.Text holds the current playlist name, and an empty value means no
        ' playlist is loaded.
        If ToolStripLabel2.Text = "" Then
            MsgBox("Load a play list before exporting it.", MsgBoxStyle.Information, "No Playlist loaded...")
            Exit Sub
        End If


        Dim exportfolder As New FolderBrowserDialog
        Dim exportfile As String
        Dim i As Object
        Dim writeexport As String

        exportfolder.ShowNewFolderButton = True
        exportfolder.Description = "Select a Play List Exported Folder..."

        If My.Settings.mp3path = "" Then
            exportfolder.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Else
            exportfolder.SelectedPath = My.Settings.mp3path
        End If

        If exportfolder.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        If exportfolder.SelectedPath = "" Then
            Exit Sub
        End If

        ' Output format: the "#EXTM3U" header, then for each track "#EXTINF:-1, Artist - Title"
        ' followed by the full path, with blank lines between entries. A duration of -1 means the
        ' length is unknown. The path cell is joined directly to the file name, so the stored path
        ' must already end with a separator.
        writeexport = "#EXTM3U" & vbCrLf & vbCrLf

        For i = 0 To PlaylistGrid.RowCount - 1
            ' Rows with an empty file name cell produce no entry.
            If PlaylistGrid.Rows(i).Cells("filename").Value = "" Then Continue For
            writeexport = writeexport & "#EXTINF:-1, " & PlaylistGrid.Rows(i).Cells("artist").Value & " - " & PlaylistGrid.Rows(i).Cells("title").Value & vbCrLf
            writeexport = writeexport & PlaylistGrid.Rows(i).Cells("path").Value & PlaylistGrid.Rows(i).Cells("filename").Value & vbCrLf & vbCrLf
        Next

        ' The file name is the playlist name, so exporting the same playlist again to the same
        ' folder targets the same file.
        exportfile = exportfolder.SelectedPath & IO.Path.DirectorySeparatorChar & ToolStripLabel2.Text & ".m3u"
        ' StreamWriter overwrites any existing file. Any failure while opening or writing shows
        ' one generic error message, and no exception escapes the handler.
        Try
            Using sw As New StreamWriter(exportfile)
                sw.Write(writeexport)
                sw.Close()
            End Using
            MsgBox("Play List Exported.", MsgBoxStyle.Information, "Export Play List....")
        Catch
            MsgBox("An error has occured writing play list file.", MsgBoxStyle.Information, "Export Play List Error....")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the header cells of the playlist, artist, genre, album, year, bpm and karaoke
    ''' columns with auto-filter header cells that wrap the originals. It does nothing while the
    ''' grid has no data source.
    ''' </summary>
    Private Sub DataGridView1_BindingContextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If DataGridView1.DataSource Is Nothing Then Exit Sub

        For Each column As DataGridViewColumn In DataGridView1.Columns
            If column.Name = "playlist" Or column.Name = "ArtistDataGridViewTextBoxColumn" Or column.Name = "GenreDataGridViewTextBoxColumn" Or column.Name = "AlbumDataGridViewTextBoxColumn" Or column.Name = "YearDataGridViewTextBoxColumn" Or column.Name = "bpm" Or column.Name = "karaoke" Then
                column.HeaderCell = New DataGridViewAutoFilterColumnHeaderCell(column.HeaderCell)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the current filter description in FilterText, turning a null result into an empty
    ''' string so later string use never sees Nothing.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
        FilterText = DataGridViewAutoFilterColumnHeaderCell.GetFilterStatus(DataGridView1)
        If String.IsNullOrEmpty(FilterText) Then FilterText = ""
    End Sub

    Private Sub ClosePlaylistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClosePlaylistToolStripMenuItem.Click
        ' Closing a playlist reuses ToolStripButton11's click handler, passing on the same sender
        ' and event arguments.
        ToolStripButton11_Click(sender, e)
    End Sub
End Class
