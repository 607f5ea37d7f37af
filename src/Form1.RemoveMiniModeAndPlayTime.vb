' Handles the library and playlist actions of the main player form. Dropped mp3 and m4a files are
' checked and added to the library table. Selected tracks can be deleted, optionally sending their
' files to the recycle bin, and the changes are then written back through SaveLibrary. The window
' can switch to a fixed-size, always-on-top mini mode, and a named playlist can be loaded into
' PlaylistGrid and its total play time added up by DoPlayTime. Most toolbar handlers do nothing
' while RecordingStatus is "RECORDING" or "PAUSED". The libZPlay callback feeds stream data from
' br and raises the FadeFinished and NextSong flags.
Imports System.Data.SqlClient
Imports System
Imports System.Runtime.InteropServices
Imports TagLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits a full dropped path at its last directory separator, keeping the separator on the
    ''' path, and adds the track only if it passes the checks below. For example, "C:\Music\a.MP3"
    ''' gives pos 9, my_Path "C:\Music\", my_File "a.MP3" and extension ".mp3". Only an exact
    ''' duplicate increases dragndroprejectedcnt; the other rejections leave both counters
    ''' unchanged.
    ''' </summary>
    Public Sub adddropped(ByVal dropfile As String)
        Dim my_ext As String
        Dim my_Path As String
        Dim my_File As String

        'chk that not some odd type of cell
        If dropfile = "" Or IsDBNull(dropfile) Then
            Exit Sub
        End If

        'get file path sans file name
        Dim pos As Integer
        pos = InStrRev(dropfile, IO.Path.DirectorySeparatorChar, , CompareMethod.Text)

        ' InStrRev returns 0 when there is no separator, so a bare file name with no folder is
        ' ignored.
        If pos = 0 Then
            Exit Sub
        End If

        ' The path keeps its trailing separator, so filepath + filename rebuilds the full path, as
        ' the delete handler does.
        my_Path = Mid(dropfile, 1, pos)

        'get filename only
        my_File = Mid(dropfile, pos + 1)

        'chk file extension
        my_ext = LCase(System.IO.Path.GetExtension(my_File))

        If my_ext = "" Then
            Exit Sub
        End If

        ' The extension was lower-cased above, so ".MP3" and ".M4A" are accepted here too.
        If Not my_ext = ".m4a" And Not my_ext = ".mp3" Then
            Exit Sub
        End If

        'chk path length
        If My.MySettings.Default.mp3path.Length + my_Path.Length > 247 Then
            Exit Sub
        End If

        'chk filename length
        If my_File.Length > 259 Then
            Exit Sub
        End If


        'chk for filename duplicate
        Dim t_row As DataRow

        ' Each dropped file is checked against every library row. A duplicate needs both filename
        ' and filepath to match, ignoring case, so the same file name in another folder is still
        ' added.
        For Each t_row In MusicDataSet.Table1.Rows()

            'chk for dup fiule
            If LCase(t_row("filename")) = LCase(my_File) Then

                Rem check that full path is the same
                'chk for filepath duplicate
                If LCase(t_row("filepath")) = LCase(my_Path) Then

                    dragndroprejectedcnt += 1

                    Exit Sub
                End If

            End If

        Next

        ' Only files that pass every check reach Add_Track2Library, and only those increase
        ' dragndropaddedcnt.
        Add_Track2Library(dropfile, my_ext, my_File, my_Path)
        dragndropaddedcnt += 1

    End Sub


    ''' <summary>
    ''' Deletes the selected library tracks. Cancel aborts, "No" also sends each file to the recycle
    ''' bin, and any other result removes the rows from the library only. The library is saved at
    ''' the end.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'delete track

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        find.Close()

        removedeletedialog.ShowDialog()

        Select Case DialogResult.ToString()

            Case "Cancel"
                Exit Sub
            Case "No"
            Case "Yes"
            Case Else
        End Select

        Dim dr As DataGridViewRow
        'for removal from disk
        Dim arr1(MusicDataSet.Table1.Rows.Count) As Integer
        Dim arrcnt As Integer
        arrcnt = 0

        For Each dr In DataGridView1.SelectedRows
            arr1(arrcnt) = dr.Cells("SeqDataGridViewTextBoxColumn").Value

            arrcnt += 1
        Next

        ' This trims the array to the number of keys collected. With no selected rows, arrcnt is
        ' 0, so the array becomes empty, GetUpperBound returns -1 and the loop below runs zero
        ' times.
        ReDim Preserve arr1(arrcnt - 1)

        Dim i As Integer
        Dim row As musicDataSet.Table1Row
        Dim NoPathToMatch As Boolean
        Dim NoFilenameToMatch As Boolean

        For i = 0 To arr1.GetUpperBound(0)

            ' Looks up the typed library row by its seq primary key.
            row = MusicDataSet.Table1.FindByseq(arr1(i))

            'if you want to remove the music from disk
            If DialogResult.ToString() = "No" Then

                ' The flags are reset for each row and are used only to choose the wording of the
                ' error prompt if deleting the file fails.
                NoPathToMatch = False
                NoFilenameToMatch = False

                Try
                    ' Reading a null column of a typed row throws, so the Catch treats that case
                    ' as a missing path too.
                    If IsDBNull(row.filepath) Or row.filepath = "" Then
                        NoPathToMatch = True
                    End If
                Catch ex As Exception
                    NoPathToMatch = True
                End Try

                Try
                    If IsDBNull(row.filename) Or row.filename = "" Then
                        NoFilenameToMatch = True
                    End If
                Catch ex As Exception
                    NoFilenameToMatch = True
                End Try


                Try

                    ' Sends the file built from path and name to the recycle bin. Any failure,
                    ' including a bad path or name, falls into the Catch, which asks whether to
                    ' drop the library entry anyway.
                    FileIO.FileSystem.DeleteFile(row.filepath + row.filename, FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                Catch

                    Dim response As MsgBoxResult

                    If NoPathToMatch Then

                        If NoFilenameToMatch Then
                            response = MessageBox.Show("Library Track PATH and FILENAME not valid, unable to match with physical file to delete." + vbNewLine + "Remove the track from library anyway?", "Error deleting MP3 from disk...", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                        Else
                            response = MessageBox.Show("Library Track PATH not valid, unable to match with physical file to delete." + vbNewLine + "Remove the track from library anyway?", "Error deleting MP3 from disk...", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                        End If

                    Else
                        If NoFilenameToMatch Then
                            response = MessageBox.Show("Library Track FILENAME not valid, unable to match with physical file to delete." + vbNewLine + "Remove the track from library anyway?", "Error deleting MP3 from disk...", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                        Else
                            response = MessageBox.Show("File " + row.filepath + row.filename + " locked or missing." + vbNewLine + "Remove the track from library anyway?", "Error deleting MP3 from disk...", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                        End If
                    End If

                    ' Answering No skips row.Delete for this track, so it stays in the library
                    ' while the remaining selected tracks are still processed.
                    If response = MsgBoxResult.No Then
                        'do not delete line i
                        Continue For
                    End If

                End Try

            End If


            'delete line I from library
            row.Delete()

        Next

        ' Rebuilds the position label and status text from the current cell after the deletions.
        ' For example, a current row index of 4 in 10 rows shows "5 of 10".
        statuspathnfile = ""
        If DataGridView1.RowCount = 0 Then
            ToolStripLabel1.Text = "0 of 0"
            ToolStripStatusLabel1.Text = FilterText + "      " + statuspathnfile
        Else

            ToolStripLabel1.Text = DataGridView1.CurrentCell.RowIndex + 1 & " of " & DataGridView1.RowCount

            Try
                statuspathnfile = DataGridView1("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
                ' Each "&" is doubled so the status label shows it literally rather than treating
                ' it as a mnemonic marker.
                statuspathnfile = statuspathnfile.Replace("&", "&&")
            Catch

            End Try

            ToolStripStatusLabel1.Text = FilterText + "      " + statuspathnfile
        End If


        ' The deletions so far exist only in the in-memory dataset; saving pushes them to the
        ' database.
        SaveLibrary()


    End Sub

    ''' <summary>
    ''' Opens the playlist side panel. Unlike the other toolbar handlers here, this one does not
    ''' check RecordingStatus.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'load playlist

        DoSidePanel("playlist")

    End Sub

    ''' <summary>
    ''' Validate and EndEdit commit any pending grid edit before Update writes the table. A
    ''' failure is reported, and the cursor is restored either way.
    ''' </summary>
    Public Sub SaveLibrary()

        Me.Cursor = Cursors.WaitCursor


        Try
            'save library
            Me.Validate()
            DataGridView1.EndEdit()
            Me.Table1BindingSource.EndEdit()
            ' Update writes the added, changed and deleted rows of table1 through the table
            ' adapter, which is why the EndEdit calls must come first.
            Me.Table1TableAdapter.Update(Me.MusicDataSet.Tables("table1"))
        Catch ex As Exception
            MsgBox("A problem has occured saving the library!" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Save error...")
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the options dialog modally and disposes it afterwards, then returns focus to backup if
    ''' that control can take it.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'options

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        find.Close()

        Options.ShowDialog()
        Options.Dispose()

        If backup.CanFocus Then
            backup.Focus()
        End If



    End Sub

    ''' <summary>
    ''' Clears playlist membership for every grid row and sets each row's playlistorder to 999999.
    ''' The current cell is set to Nothing during the loop and restored afterwards, and the play
    ''' mode text is reset from settings.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'clear playlist selected

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim SavedCell As Object
        SavedCell = DataGridView1.CurrentCell

        DataGridView1.CurrentCell = Nothing

        Dim row As Object
        For row = DataGridView1.Rows.Count - 1 To 0 Step -1
            DataGridView1("playlist", row).Value = False
            DataGridView1("playlistorder", row).Value = 999999
        Next

        DataGridView1.CurrentCell = SavedCell

        ToolStripComboBox1.Text = My.MySettings.Default.playmode

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Handles libZPlay callback messages and always returns 0. A finished stream buffer is
    ''' refilled with up to 100000 bytes from br. For example, 250000 remaining bytes are pushed as
    ''' 100000, 100000 and 50000, and then an empty read at end of stream pushes Nothing with length
    ''' 0.
    ''' </summary>
    Public Function MyCallbackFunc(ByVal objptr As UInteger, ByVal user_data As Integer, ByVal msg As libZPlay.TCallbackMessage, ByVal param1 As UInteger, ByVal param2 As UInteger) As Integer
        ' Return zero

        Select Case msg
            Case libZPlay.TCallbackMessage.MsgEnterVolumeSlideAsync

            Case libZPlay.TCallbackMessage.MsgExitVolumeSlideAsync
                ' Signals other code that an asynchronous volume slide has finished.
                FadeFinished = True

            Case libZPlay.TCallbackMessage.MsgStreamBufferDoneAsync
                BufferCounter = BufferCounter + 1
                Dim buff() As Byte = Nothing
                Dim readsize As Integer = 100000
                buff = br.ReadBytes(readsize)

                If buff.Length > 0 Then
                    player.PushDataToStream(buff, buff.Length)
                Else
                    player.PushDataToStream(Nothing, 0)
                End If

            Case libZPlay.TCallbackMessage.MsgNextSongAsync

                ' Only sets a flag here; the next-song handling itself happens outside this
                ' callback.
                NextSong = True
        End Select

        Return (0)
    End Function

    ''' <summary>
    ''' Swaps Panel2 between the library grid and an embedded Form2, with Panel1 collapsed either
    ''' way. The progress bar and volume positions are reset even when recording blocks the rest.
    ''' </summary>
    Public Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'full screen show template highlights

        MyProgressBar.Top = ProgressTopMargin
        VolumeCtl.Top = VolTopMargin


        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        find.Close()

        Sound.Close()

        SplitContainer1.Panel1Collapsed = True

        If SplitContainer1.Panel2.Controls.Contains(Form2) Then
            SplitContainer1.Panel2.Controls.Add(DataGridView1)
            Form2.Close()
            MyProgressBar.Top = ProgressTopMargin
            VolumeCtl.Top = VolTopMargin
        Else
            SplitContainer1.Panel2.Controls.Clear()
            ' A form must stop being top-level before it can be parented inside a panel, so
            ' TopLevel is cleared before Parent is set.
            Form2.TopLevel = False
            Form2.Parent = SplitContainer1.Panel2
            Form2.Dock = DockStyle.Fill
            Form2.Show()

            MyProgressBar.Top = ProgressTopMargin
            VolumeCtl.Top = VolTopMargin
        End If
    End Sub

    ''' <summary>
    ''' Shows the BPM lookup dialog modally and disposes it afterwards.
    ''' </summary>
    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'lookup BPM
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        find.Close()

        BPMForm.ShowDialog()
        BPMForm.Dispose()


    End Sub

    ''' <summary>
    ''' Toggles mini mode. Entering it saves the window bounds, shrinks the progress bar by 30, and
    ''' fixes the window size to just the kept toolbar items. Leaving it reverses each step.
    ''' </summary>
    Public Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Exit Sub
        End If

        find.Close()

        If minimode = False Then

            ToolStrip1.CanOverflow = False

            If DataGridView1.RowCount <> 0 Then
                ' Appending "" turns DBNull or Nothing into an empty string, so the "> ''" test is
                ' true only for non-empty artist and title.
                If DataGridView1("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & "" > "" And DataGridView1("TitleDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & "" > "" Then
                    Me.Text = DataGridView1("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & " - " & DataGridView1("TitleDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
                Else
                    Me.Text = DataGridView1("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
                End If

            End If

            ' The window is restored to Normal first, so the saved height, width and position are
            ' normal bounds rather than maximized ones.
            Me.WindowState = FormWindowState.Normal

            SavedFormHeight = Me.Height
            SavedFormWidth = Me.Width
            SavedFormPosX = Me.Left
            SavedFormPosY = Me.Top

            MyProgressBar.Width = MyProgressBar.Width - 30

            Dim minwidth As Integer

            ' The width is the sum of each kept toolbar item's width plus its left and right
            ' margins. The progress bar is measured after being shrunk by 30.
            minwidth = minwidth + ToolStripButton21.Width
            minwidth = minwidth + ToolStripButton21.Margin.Left
            minwidth = minwidth + ToolStripButton21.Margin.Right

            minwidth = minwidth + ToolStripLabel1.Width
            minwidth = minwidth + ToolStripLabel1.Margin.Left
            minwidth = minwidth + ToolStripLabel1.Margin.Right

            minwidth = minwidth + ToolStripSeparator1.Width
            minwidth = minwidth + ToolStripSeparator1.Margin.Left
            minwidth = minwidth + ToolStripSeparator1.Margin.Right

            minwidth = minwidth + ToolStripSeparator2.Width
            minwidth = minwidth + ToolStripSeparator2.Margin.Left
            minwidth = minwidth + ToolStripSeparator2.Margin.Right

            minwidth = minwidth + ToolStripButton4.Width
            minwidth = minwidth + ToolStripButton4.Margin.Left
            minwidth = minwidth + ToolStripButton4.Margin.Right

            minwidth = minwidth + ToolStripButton3.Width
            minwidth = minwidth + ToolStripButton3.Margin.Left
            minwidth = minwidth + ToolStripButton3.Margin.Right

            minwidth = minwidth + ToolStripButton2.Width
            minwidth = minwidth + ToolStripButton2.Margin.Left
            minwidth = minwidth + ToolStripButton2.Margin.Right

            minwidth = minwidth + ToolStripButton6.Width
            minwidth = minwidth + ToolStripButton6.Margin.Left
            minwidth = minwidth + ToolStripButton6.Margin.Right

            minwidth = minwidth + ToolStripButton22.Width
            minwidth = minwidth + ToolStripButton22.Margin.Left
            minwidth = minwidth + ToolStripButton22.Margin.Right

            minwidth = minwidth + ToolStripComboBox1.Width
            minwidth = minwidth + ToolStripComboBox1.Margin.Left
            minwidth = minwidth + ToolStripComboBox1.Margin.Right

            minwidth = minwidth + MyProgressBar.Width
            minwidth = minwidth + MyProgressBar.Margin.Left
            minwidth = minwidth + MyProgressBar.Margin.Right

            minwidth = minwidth + VolumeCtl.Width
            minwidth = minwidth + VolumeCtl.Margin.Left
            minwidth = minwidth + VolumeCtl.Margin.Right

            'add for edge of form
            minwidth = minwidth + System.Windows.Forms.SystemInformation.FrameBorderSize.Width

            ' Setting the minimum and maximum to the same size makes the window non-resizable. Its
            ' height is the toolbar plus the caption plus the frame border plus 7.
            Me.MinimumSize = New System.Drawing.Size(minwidth, ToolStrip1.Height + System.Windows.Forms.SystemInformation.CaptionHeight + System.Windows.Forms.SystemInformation.FrameBorderSize.Width + 7)
            Me.MaximumSize = New System.Drawing.Size(minwidth, ToolStrip1.Height + System.Windows.Forms.SystemInformation.CaptionHeight + System.Windows.Forms.SystemInformation.FrameBorderSize.Width + 7)

            ToolStripButton11.Visible = False

            minimode = True

            Me.TopMost = True

        Else

            If minimode Then

                ToolStrip1.CanOverflow = True

                Me.Text = "MP3 Library Player v" + My.Application.Info.Version.ToString()

                ToolStripButton11.Visible = True

                ' Adds back the 30 removed on entry, so repeated toggles keep the progress bar
                ' width stable.
                MyProgressBar.Width = MyProgressBar.Width + 30


                Me.MinimumSize = New System.Drawing.Size(form1MinWidth, form1MinHeight)
                ' A maximum size of 0 by 0 removes the size limit; the saved bounds are then
                ' restored.
                Me.MaximumSize = New System.Drawing.Size(0, 0) 'shared constant Size.Empty

                Me.Height = SavedFormHeight
                Me.Width = SavedFormWidth
                Me.Left = SavedFormPosX
                Me.Top = SavedFormPosY

                minimode = False

                Me.TopMost = False


            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected playlist name from Table2, sorted by sortorder. Quotes are doubled for
    ''' the RowFilter literal, so "Rock 'n' Roll" becomes ID = 'Rock ''n'' Roll'. Only rows with a
    ''' non-null, non-empty artist and title are added and counted in playcnt.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ToolStripLabel2.Text = ListBox1.SelectedItem

        PlaylistGrid.Rows.Clear()

        Dim playlistview As New DataView(Me.MusicDataSet.Table2)
        playlistview.RowFilter = "ID = '" & Replace(ToolStripLabel2.Text, "'", "''") & "'"
        playlistview.Sort = "sortorder" 'orderby

        playcnt = 0

        For i = 0 To (playlistview.Count() - 1)

            'unknown artists or titles are not played
            If playlistview.Item(i).Row("artist") IsNot Nothing Then

                If Not IsDBNull(playlistview.Item(i).Row("artist")) Then

                    If playlistview.Item(i).Row("artist") <> "" Then

                        If playlistview.Item(i).Row("title") IsNot Nothing Then

                            If Not IsDBNull(playlistview.Item(i).Row("title")) Then

                                If playlistview.Item(i).Row("title") <> "" Then
                                    playcnt = playcnt + 1
                                    PlaylistGrid.Rows.Add(playlistview.Item(i).Row("artist"), playlistview.Item(i).Row("title"), playlistview.Item(i).Row("path"), playlistview.Item(i).Row("filename"), playlistview.Item(i).Row("ID"), playlistview.Item(i).Row("sortorder"))
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next

        playlistview.Dispose()

        DoPlayTime()
    End Sub

    ''' <summary>
    ''' Totals the play time of PlaylistGrid by finding each track's library row by filepath and
    ''' filename. Its tracklength, in "h:m:s" form, is added to PlayTime. A track that is not found,
    ''' or whose length does not parse, is counted in missingcnt instead.
    ''' </summary>
    Private Sub DoPlayTime()

        Dim dr As DataGridViewRow = Nothing
        Dim TrackLenArray() As String
        Dim thisTrackLen As TimeSpan

        missingcnt = 0

        PlayTime = New TimeSpan(0, 0, 0)

        For Each dr In PlaylistGrid.Rows

            If dr.Cells("artist").Value IsNot Nothing Then
                If Not IsDBNull(dr.Cells("artist").Value) Then
                    If dr.Cells("artist").Value <> "" Then
                        If dr.Cells("filename").Value IsNot Nothing Then
                            If Not IsDBNull(dr.Cells("filename").Value) Then
                                If dr.Cells("filename").Value <> "" Then

                                    ' Single quotes are doubled so file names containing
                                    ' apostrophes still form a valid RowFilter literal; the path
                                    ' is escaped the same way below.
                                    Dim fileF As String = Replace(dr.Cells("filename").Value, "'", "''", 1, -1, CompareMethod.Text)

                                    Dim v As New DataView(Me.MusicDataSet.Table1)

                                    Try

                                        v.RowFilter = "filepath = '" & Replace(dr.Cells("path").Value & "", "'", "''") & "'" & " AND filename = '" + fileF + "'"

                                        If v.Count = 0 Then

                                            'cant find it
                                            missingcnt = missingcnt + 1

                                        Else

                                            ' For example, "0:03:45" splits into 0, 3 and 45,
                                            ' which adds 3 minutes 45 seconds. A two-part value
                                            ' such as "3:45" throws at index 2 and is counted as
                                            ' missing.
                                            TrackLenArray = v.Item(0).Row("tracklength").split(CChar(":"))
                                            thisTrackLen = New TimeSpan(CInt(TrackLenArray(0)), CInt(TrackLenArray(1)), CInt(TrackLenArray(2)))
                                            PlayTime = PlayTime.Add(thisTrackLen)

                                        End If

                                    Catch

                                        missingcnt = missingcnt + 1

                                    End Try

                                    v.Dispose()

                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next

        If dr IsNot Nothing Then
            dr.Dispose()
        End If

        ' PlayTime is broken into days, hours, minutes and seconds; for example, 26:03:04 shows 1
        ' day, 2 hours, 3 minutes and 4 seconds. The missing line appears only when missingcnt is
        ' above 0.
        If missingcnt = 0 Then
            playtimelabel.Text = playcnt & " tracks" + vbNewLine & PlayTime.Days & " days" + vbNewLine & PlayTime.Hours & " hours" + vbNewLine & PlayTime.Minutes & " minutes" + vbNewLine & PlayTime.Seconds & " seconds"
        Else
            playtimelabel.Text = playcnt & " tracks" + vbNewLine & missingcnt & " missing" + vbNewLine & PlayTime.Days & " days" + vbNewLine & PlayTime.Hours & " hours" + vbNewLine & PlayTime.Minutes & " minutes" + vbNewLine & PlayTime.Seconds & " seconds"

        End If


    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmp As String
        tmp = StrConv(TextBox1.Text, VbStrConv.ProperCase, 0)


    End Sub


End Class
