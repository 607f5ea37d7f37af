' Reads and applies equalizer settings, shuffles the library view, opens the tag editors, keeps
' the status bar in step with the selected grid row, and imports files or folders dropped on the
' grid. A drop resets the shared counters and SearchCancel, hands each qualifying path to
' adddropped, then commits the grid, saves table1 through the table adapter and reports the
' counts. Add_Track2Library builds one new table1 row from file-system data and from tags read
' with BASS (for .m4a) or libZPlay (for .mp3), plus TagLib for cover art. Filename parsing fills
' an empty artist or title. The new row is only added to the dataset and is not saved to the
' database.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Aac

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Band i takes its gain from setting "g" &amp; (i + 2), so band 0 reads g2 and band 9 reads
    ''' g11. Each band's fGain is rewritten in the shared Bands array and pushed to the matching
    ''' EQHandle. Both arrays must already hold ten entries and the handles must already exist.
    ''' </summary>
    Public Sub UpdateEQ()

        If My.Settings.EqualizerOn = True Then
            Bands(0).fGain = CSng(My.Settings("g2"))
            Bass.BASS_FXSetParameters(EQHandle(0), Bands(0))
            Bands(1).fGain = CSng(My.Settings("g3"))
            Bass.BASS_FXSetParameters(EQHandle(1), Bands(1))
            Bands(2).fGain = CSng(My.Settings("g4"))
            Bass.BASS_FXSetParameters(EQHandle(2), Bands(2))
            Bands(3).fGain = CSng(My.Settings("g5"))
            Bass.BASS_FXSetParameters(EQHandle(3), Bands(3))
            Bands(4).fGain = CSng(My.Settings("g6"))
            Bass.BASS_FXSetParameters(EQHandle(4), Bands(4))
            Bands(5).fGain = CSng(My.Settings("g7"))
            Bass.BASS_FXSetParameters(EQHandle(5), Bands(5))
            Bands(6).fGain = CSng(My.Settings("g8"))
            Bass.BASS_FXSetParameters(EQHandle(6), Bands(6))
            Bands(7).fGain = CSng(My.Settings("g9"))
            Bass.BASS_FXSetParameters(EQHandle(7), Bands(7))
            Bands(8).fGain = CSng(My.Settings("g10"))
            Bass.BASS_FXSetParameters(EQHandle(8), Bands(8))
            Bands(9).fGain = CSng(My.Settings("g11"))
            Bass.BASS_FXSetParameters(EQHandle(9), Bands(9))
        Else
            ' Turning the equalizer off sets every gain to 0 instead of removing the effects. The
            ' effects stay attached but flat, so turning it back on only needs another call to
            ' this method.
            Bands(0).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(0), Bands(0))
            Bands(1).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(1), Bands(1))
            Bands(2).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(2), Bands(2))
            Bands(3).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(3), Bands(3))
            Bands(4).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(4), Bands(4))
            Bands(5).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(5), Bands(5))
            Bands(6).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(6), Bands(6))
            Bands(7).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(7), Bands(7))
            Bands(8).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(8), Bands(8))
            Bands(9).fGain = 0
            Bass.BASS_FXSetParameters(EQHandle(9), Bands(9))
        End If

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The same recording guard appears in every toolbar handler here. The comparison is an
        ' exact string match on "RECORDING" or "PAUSED".
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim i As Integer

        ' Initialize the random-number generator.
        Randomize()

        ' Place random number into each row of Rand column   
        For i = 0 To MusicDataSet.Table1.Count - 1
            ' Int(Count * Rnd() + 1) gives a whole number from 1 to Count. For example, with 4
            ' rows and Rnd() = 0.62, Int(3.48) = 3. Values can repeat, so this is a random sort
            ' key, not a permutation.
            MusicDataSet.Tables("table1").Rows(i)("rand") = Int((MusicDataSet.Table1.Count * Rnd()) + 1)
        Next

        ' Only the binding source's view is reordered by the rand column. The rows keep their
        ' positions in the underlying table.
        Table1BindingSource.Sort = "rand"

        ' With an empty grid CurrentCell is Nothing. The lookup then throws, and the Catch
        ' restores the cursor and shows the message.
        Try
            statuspathnfile = DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
            ' Each "&" is doubled so the status label shows a literal ampersand instead of
            ' treating it as a mnemonic prefix.
            statuspathnfile = statuspathnfile.Replace("&", "&&")
        Catch
            Cursor = Cursors.Default
            MsgBox("Load some tracks first!", MsgBoxStyle.Information, "No tracks...")
            Exit Sub
        End Try

        ToolStripStatusLabel1.Text = FilterText & "      " & statuspathnfile
        ToolStripStatusLabel2.Text = ""
        ' Lyrics and bio are cached only when the cell is not DBNull. Otherwise savedlyrics and
        ' savedbio keep whatever the previous track left in them.
        If IsDBNull(DataGridView1("lyrics", DataGridView1.CurrentCell.RowIndex).Value) = False Then savedlyrics = DataGridView1("lyrics", DataGridView1.CurrentCell.RowIndex).Value
        If IsDBNull(DataGridView1("bio", DataGridView1.CurrentCell.RowIndex).Value) = False Then savedbio = DataGridView1("bio", DataGridView1.CurrentCell.RowIndex).Value
        Form2.ToolStripLabel1.Text = ""

        Cursor = Cursors.Default

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Find.Close()
        ' TagEdit is blocked while more than one column header filter is active. TagEdit2 below
        ' has no such check.
        If ColumnsFilteredCount > 1 Then
            MsgBox("Your current view has been filtered by more than one column header filter." & vbCrLf & vbCrLf & "Only one column header filter can be in effect when editing Tags.", MsgBoxStyle.Information, "Multiple column header filters..")
            Exit Sub
        End If
        ' The default form instance is disposed after the modal dialog closes, so its next use
        ' starts from a fresh instance.
        TagEdit.ShowDialog()
        TagEdit.Dispose()

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Find.Close()
        TagEdit2.ShowDialog()
        TagEdit2.Dispose()

    End Sub

    ''' <summary>
    ''' Runs after every row is painted, so this status refresh and CalcMinFormWidth repeat on each
    ''' repaint. The empty Catch absorbs the failure when there is no current cell.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)

        Try
            statuspathnfile = DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
            statuspathnfile = statuspathnfile.Replace("&", "&&")
            ToolStripStatusLabel1.Text = FilterText & "      " & statuspathnfile
            ToolStripStatusLabel2.Text = ""
            If IsDBNull(DataGridView1("lyrics", DataGridView1.CurrentCell.RowIndex).Value) = False Then savedlyrics = DataGridView1("lyrics", DataGridView1.CurrentCell.RowIndex).Value
            If IsDBNull(DataGridView1("bio", DataGridView1.CurrentCell.RowIndex).Value) = False Then savedbio = DataGridView1("bio", DataGridView1.CurrentCell.RowIndex).Value
            Form2.ToolStripLabel1.Text = ""
            CalcMinFormWidth()
        Catch
        End Try

    End Sub

    'Drag from explorer support
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Only file-list drops get an effect. Any other data leaves Effect at None, so the drop is
        ' refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Activate()

        ' These counters and the cancel flag are reset here. They are then read for the progress
        ' caption, the early exits and the closing summary.
        dragndropaddedcnt = 0
        dragndroprejectedcnt = 0
        SearchCancel = False

        folderprogress.Show()
        CentreMe(folderprogress)
        folderprogress.Text = "Searching for tracks..."

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            DataGridView1.AllowUserToAddRows = True

            'get all files dragged to an array
            Dim dArray() As String
            ' FileDrop data arrives as full paths, mixing files and folders in whatever order the
            ' shell supplies.
            dArray = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim file_dir As Object

            ' The progress maximum is set from the first dropped item. Each folder later resets it
            ' to its own file count, and each loose file sets it back to the number dropped.
            If File.Exists(dArray(0)) Then
                folderprogress.ProgressBar1.Maximum = dArray.Length
            ElseIf Directory.Exists(dArray(0)) Then
                file_dir = Directory.GetFiles(dArray(0), "*.*", SearchOption.AllDirectories)
                folderprogress.ProgressBar1.Maximum = file_dir.length
            End If

            Dim n As Integer
            For n = 0 To dArray.Length - 1

                ' A dropped loose file is passed on whatever its extension. Files inside folders
                ' are filtered below.
                If File.Exists(dArray(n)) Then

                    folderprogress.ProgressBar1.Maximum = dArray.Length
                    folderprogress.ProgressBar1.Value = n + 1

                    adddropped(dArray(n))
                    ' A cancel seen after a loose file stops the whole loop over dropped items.
                    If SearchCancel = True Then Exit For
                    folderprogress.Text = "Searching...  " & dragndropaddedcnt & " tracks found"

                ElseIf Directory.Exists(dArray(n)) Then

                    ' AllDirectories includes every subfolder, so the progress maximum is the
                    ' folder's total file count, including files that are not audio.
                    file_dir = Directory.GetFiles(dArray(n), "*.*", SearchOption.AllDirectories)
                    folderprogress.ProgressBar1.Maximum = file_dir.length
                    Dim f As Integer = 0
                    For Each myFile As String In file_dir

                        f = f + 1
                        folderprogress.ProgressBar1.Value = f
                        ' InStr returns a position, or 0 when not found, and Or combines the two
                        ' integers. Any nonzero result passes. The test matches ".mp3" or ".m4a"
                        ' anywhere in the lowercased path, not only at its end.
                        If InStr(LCase(myFile), ".mp3") Or InStr(LCase(myFile), ".m4a") Then

                            adddropped(myFile)
                            ' This Exit For leaves only the current folder's file loop. The outer
                            ' loop then moves on to the next dropped item.
                            If SearchCancel = True Then Exit For
                            folderprogress.Text = "Searching...  " & dragndropaddedcnt & " tracks found"

                        End If

                    Next
                End If
            Next

            DataGridView1.AllowUserToAddRows = False

            folderprogress.Close()
            ' Validate commits any pending cell edit, and EndEdit closes the binding source's
            ' edit. Only then does Update write the added rows to the database.
            Validate()

            Table1BindingSource.EndEdit()
            Table1TableAdapter.Update(CType(MusicDataSet.Tables("table1"), musicDataSet.Table1DataTable))

            Table1BindingSource.ResetBindings(True)
            ' The label reads "current of total". It uses 0 for the current position when no cell
            ' is selected.
            ToolStripLabel1.Text = If(DataGridView1.CurrentCell Is Nothing, 0, DataGridView1.CurrentCell.RowIndex + 1) & " of " & Table1BindingSource.Count

            Activate()

            If dragndroprejectedcnt > 0 Then
                MsgBox(dragndropaddedcnt & " tracks added to library." & vbCrLf & vbCrLf & dragndroprejectedcnt & " duplicates not added to library.", MsgBoxStyle.Information, "Add tracks...")
            Else
                MsgBox(dragndropaddedcnt & " tracks added to library.", MsgBoxStyle.Information, "Add tracks...")
            End If

        End If

    End Sub

    ''' <summary>
    ''' track_file is the full path, track_no_path the bare file name and track_path the folder. The
    ''' extension is compared exactly against ".m4a" and ".mp3". Any other value gets only the file
    ''' fields and the filename-derived artist and title.
    ''' </summary>
    Private Sub Add_Track2Library(ByVal track_file As String, ByVal track_extention As String, ByVal track_no_path As String, ByVal track_path As String)

        Dim MyFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(track_file)

        Dim drnew As DataRow
        drnew = MusicDataSet.Tables("table1").NewRow

        drnew.Item("filename") = Trim(track_no_path)
        drnew.Item("filepath") = Trim(track_path)
        ' Size is stored in kilobytes. For example, 5,000,000 bytes / 1024 = 4882.8, which rounds
        ' to 4883.
        drnew.Item("mysize") = Math.Round(MyFile.Length / 1024, 0)
        drnew.Item("filedatetime") = MyFile.LastWriteTimeUtc
        drnew.Item("check") = False
        drnew.Item("playlistorder") = 999999
        drnew.Item("karaoke") = False

        If track_extention = ".m4a" Then

            ' BASS is initialised on the default device at 44100 Hz every time an .m4a file is
            ' added, before the stream is created for tag reading.
            Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero)
            Stream = BassAac.BASS_MP4_StreamCreateFile(track_file, 0, 0, BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_MUSIC_POSRESET)
            Dim InTag As New Un4seen.Bass.AddOn.Tags.TAG_INFO(track_file)

            If Un4seen.Bass.AddOn.Tags.BassTags.BASS_TAG_GetFromFile(Stream, InTag) Then

                drnew.Item("bitrate") = InTag.bitrate

                Dim ts As New TimeSpan(0, 0, InTag.duration)
                ' Hours come from TotalHours, so lengths over a day are not wrapped. For example,
                ' a duration of 3725 seconds formats as "01:02:05".
                drnew.Item("tracklength") = Strings.Left(String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(ts.TotalHours), ts.Minutes, ts.Seconds), 10)
                drnew.Item("vbr") = ""
                Dim pos1 As Integer
                ' channelinfo is split at its first two commas, so the parsing expects two of
                ' them. part1 runs up to and including the first comma, part2 lies between the
                ' commas and part3 follows the second. With "X, 44100 Hz, stereo", mpegtype
                ' becomes "X, stereo" and samplerate becomes "44100 ", with the trailing space
                ' kept.
                pos1 = InStr(InTag.channelinfo.ToString, ",", CompareMethod.Text)
                Dim pos2 As Integer
                pos2 = InStr(pos1 + 1, InTag.channelinfo.ToString, ",", CompareMethod.Text)
                Dim part1 As String
                part1 = Mid(InTag.channelinfo.ToString, 1, pos1)
                Dim part2 As String
                part2 = Mid(InTag.channelinfo.ToString, pos1 + 1, pos2 - pos1 - 1)
                Dim part3 As String
                part3 = Mid(InTag.channelinfo.ToString, pos2 + 1)
                drnew.Item("mpegtype") = Strings.Left(Trim(part1) & " " & Trim(part3), 60)
                drnew.Item("samplerate") = Replace(Trim(part2), "Hz", "", , , CompareMethod.Binary)

                'TITLE ARTIST
                drnew.Item("artist") = Strings.Left(Trim(InTag.artist), 255)
                ' The title tag is copied only when the artist tag is non-empty. Otherwise the
                ' title stays DBNull and is later filled from the file name.
                If drnew.Item("artist") = "" Then
                Else
                    drnew.Item("title") = Strings.Left(Trim(InTag.title), 255)
                End If
                drnew.Item("album") = Strings.Left(Trim(InTag.album), 255)
                drnew.Item("genre") = Strings.Left(InTag.genre, 255)
                drnew.Item("year") = Strings.Left(InTag.year, 4)

                drnew.Item("comment") = Strings.Left(Trim(InTag.comment), 255)
                drnew.Item("protection") = Strings.Left(Un4seen.Bass.Utils.BASSTagTypeToString(InTag.tagType), 20)

                ' The stream is freed on both branches, whether or not the tag read succeeded.
                Bass.BASS_StreamFree(Stream)
            Else
                Bass.BASS_StreamFree(Stream)
            End If

            Try

                Dim tagfile As TagLib.File = TagLib.File.Create(track_file)
                ' cover is True only when the first embedded picture holds data. Any TagLib
                ' failure, such as an unreadable file, leaves it False.
                If tagfile.Tag.Pictures.Length >= 1 Then

                    If tagfile.Tag.Pictures(0).Data.Count > 0 Then
                        drnew.Item("cover") = True
                    Else
                        drnew.Item("cover") = False
                    End If
                Else
                    drnew.Item("cover") = False
                End If

            Catch ex As Exception
                drnew.Item("cover") = False
            End Try

        ElseIf track_extention = ".mp3" Then

            player.OpenFile(track_file, libZPlay.TStreamFormat.sfMp3)
            Dim Track_info As New libZPlay.TStreamInfo
            player.GetStreamInfo(Track_info)
            drnew.Item("bitrate") = System.Convert.ToString(Track_info.Bitrate)
            drnew.Item("samplerate") = System.Convert.ToString(Track_info.SamplingRate)
            drnew.Item("tracklength") = Strings.Left(Format(Track_info.Length.hms.hour, "00") & ":" & Format(Track_info.Length.hms.minute, "00") & ":" & Format(Track_info.Length.hms.second, "00"), 10)
            drnew.Item("mpegtype") = Strings.Left(System.Convert.ToString(Track_info.Description), 60)
            ' The VBR value is converted to a string and back to Boolean, and the result decides
            ' between "Variable" and "Constant".
            If CBool(System.Convert.ToString(Track_info.VBR)) = True Then
                drnew.Item("vbr") = "Variable"
            Else
                drnew.Item("vbr") = "Constant"
            End If

            Dim id3v2Info As New libZPlay.TID3Info
            ' ID3v2 is tried first. If its artist comes back empty, ID3v1 is loaded into the same
            ' structure, and a successful load overwrites every tag field and marks protection
            ' "ID3v1".
            If player.LoadID3(libZPlay.TID3Version.id3Version2, id3v2Info) Then
                drnew.Item("artist") = Strings.Left(Trim(id3v2Info.Artist), 255)
                drnew.Item("title") = Strings.Left(Trim(id3v2Info.Title), 255)
                drnew.Item("album") = Strings.Left(Trim(id3v2Info.Album), 255)
                drnew.Item("genre") = Strings.Left(id3v2Info.Genre, 255)
                drnew.Item("year") = Strings.Left(id3v2Info.Year, 4)
                drnew.Item("comment") = Strings.Left(Trim(id3v2Info.Comment), 255)
                drnew.Item("protection") = "ID3v2"
            End If

            If id3v2Info.Artist = "" Or IsDBNull(id3v2Info.Artist) = True Then
                If player.LoadID3(libZPlay.TID3Version.id3Version1, id3v2Info) Then
                    drnew.Item("artist") = Strings.Left(Trim(id3v2Info.Artist), 255)
                    drnew.Item("title") = Strings.Left(Trim(id3v2Info.Title), 255)
                    drnew.Item("album") = Strings.Left(Trim(id3v2Info.Album), 255)
                    drnew.Item("genre") = Strings.Left(id3v2Info.Genre, 255)
                    drnew.Item("year") = Strings.Left(id3v2Info.Year, 4)
                    drnew.Item("comment") = Strings.Left(Trim(id3v2Info.Comment), 255)
                    drnew.Item("protection") = "ID3v1"
                End If
            End If

            Try

                Dim tagfile As TagLib.File = TagLib.File.Create(track_file)
                If tagfile.Tag.Pictures.Length >= 1 Then

                    If tagfile.Tag.Pictures(0).Data.Count > 0 Then
                        drnew.Item("cover") = True
                    Else
                        drnew.Item("cover") = False
                    End If
                Else
                    drnew.Item("cover") = False
                End If

            Catch ex As Exception
                drnew.Item("cover") = False
            End Try

            ' The libZPlay file stays open through the TagLib read and is closed only here.
            player.Close()

        End If

        ' DBNull is replaced by "" so the string comparisons below do not fail on missing tags.
        If IsDBNull(drnew("artist")) = True Then drnew("artist") = ""
        If IsDBNull(drnew("title")) = True Then drnew("title") = ""

        Try

            ' Example: "abba--waterloo.mp3" collapses to "abba-waterloo.mp3". The dash at position
            ' 5 gives artist "Abba", and the text up to the next dot gives title "Waterloo", both
            ' in proper case. A name without a dash yields only an artist.
            If drnew("artist") = "" Or drnew("title") = "" Then
                ' Replace works on non-overlapping pairs, so "---" first becomes "--". The loop
                ' repeats until no double dash remains.
                Do Until InStr(1, track_no_path, "--", CompareMethod.Binary) = 0
                    track_no_path = Replace(track_no_path, "--", "-", , , CompareMethod.Binary)
                Loop

                Dim my_artist_from_file_name As String = ""
                Dim my_title_from_file_name As String = ""
                Dim track_no_path_no_artist As String
                Dim pos3 As Integer = InStr(track_no_path, "-", CompareMethod.Text)
                If pos3 = 0 Then 'THERE ISNT A SEPERATE ARTIST/SONG NAME
                    pos3 = InStr(track_no_path, ".", CompareMethod.Text)
                    ' If the name has no dot, pos3 is 0 and Left is asked for length -1. That
                    ' throws, and the Catch below sets "Unknown".
                    my_artist_from_file_name = Trim(Strings.Left(track_no_path, pos3 - 1))
                Else ' THER IS A SEPERATE ARTIST / SONG NAME
                    my_artist_from_file_name = Trim(Strings.Left(track_no_path, pos3 - 1))
                    track_no_path_no_artist = Trim(Mid(track_no_path, pos3 + 1))
                    pos3 = InStr(track_no_path_no_artist, ".", CompareMethod.Text)
                    my_title_from_file_name = Trim(Strings.Left(track_no_path_no_artist, pos3 - 1))
                End If

                ' The > "" comparison is true for any non-empty string. Existing tag values are
                ' never overwritten, only empty ones.
                If my_artist_from_file_name > "" Then
                    If drnew("artist") = "" Then drnew.Item("artist") = Strings.Left(StrConv(my_artist_from_file_name, VbStrConv.ProperCase), 255)
                Else
                    If drnew("artist") = "" Then drnew.Item("artist") = "Unknown"
                End If

                If my_title_from_file_name > "" Then
                    If drnew("title") = "" Then drnew.Item("title") = Strings.Left(StrConv(my_title_from_file_name, VbStrConv.ProperCase), 255)
                Else
                    If drnew("title") = "" Then drnew.Item("title") = "Unknown"
                End If

            End If

        Catch ex As Exception
            ' Any parsing failure leaves tag values alone and sets "Unknown" only where artist or
            ' title is still empty.
            If drnew("artist") = "" Then drnew.Item("artist") = "Unknown"
            If drnew("title") = "" Then drnew.Item("title") = "Unknown"
        End Try

        MusicDataSet.Tables("table1").Rows.Add(drnew)
        trackadded = trackadded + 1
        ' The row is added to the dataset only. DoEvents lets the form repaint and handle pending
        ' input, such as a cancel click, between tracks.
        Application.DoEvents()
        MyFile = Nothing

    End Sub

End Class
