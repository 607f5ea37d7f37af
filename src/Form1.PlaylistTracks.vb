' Manages the form's playlists. It creates playlist names, adds checked library tracks to the
' current playlist, removes selected tracks from it, reorders tracks by drag and drop, and marks a
' playlist's tracks in the library grid so they can be played. ToolStripLabel2.Text holds the
' current playlist name, and it is the ID that selects that playlist's records in
' MusicDataSet.Table2. The shared playcnt counter is raised or lowered as tracks are added or
' removed, and it supplies the sortorder of new tracks. Each change goes through Validate,
' Table2BindingSource.EndEdit and Table2TableAdapter.Update, and DoPlayTime runs afterwards in the
' add and remove paths. The file also keeps the form's minimum width in step with its toolbar and
' runs the one-time steps after the form is first shown.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds a new playlist name to ListBox1 after checking it. The name is rejected if it is empty,
    ''' longer than 28 characters, flagged by Check4Invalids, or equal to a name already in the
    ''' list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox1.Text = "" Then
            MsgBox("Enter a new play list name first in the box to the left.", vbInformation, "No Name...")
            Exit Sub
        End If

        Dim teststring As String = TextBox1.Text
        Dim alen As Integer = Len(teststring)
        If alen > 28 Then
            MessageBox.Show("Play List name is too long, input another. (max 28)", "Invalid name...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check4Invalids is expected to set the shared invalidstring flag, which is read right
        ' after the call.
        Call Check4Invalids(TextBox1.Text, "Play List")

        If invalidstring Then
            Exit Sub
        End If

        If ListBox1.Items.Count <> 0 Then
            For I = 0 To ListBox1.Items.Count - 1
                ' The comparison uses the proper-cased form, so typing "my list" finds an existing
                ' "My List" and is refused.
                If ListBox1.Items(I.ToString) = StrConv(TextBox1.Text, VbStrConv.ProperCase) Then
                    MsgBox("Play List name " & StrConv(TextBox1.Text, VbStrConv.ProperCase) & " already in use!", MsgBoxStyle.Exclamation, "Duplicate Player / Team Name")
                    TextBox1.Text = ""
                    TextBox1.Focus()
                    Exit Sub
                End If
            Next
        End If

        ListBox1.Items.Add(StrConv(TextBox1.Text, VbStrConv.ProperCase))
        TextBox1.Text = ""
        ' Selects index 0, which is the first entry, not the name just added.
        ListBox1.SetSelected(0, True)

    End Sub


    ''' <summary>
    ''' Removes the selected playlist grid rows and their Table2 records. It then renumbers the
    ''' remaining records and saves the table.
    ''' </summary>
    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ToolStripLabel2.Text = "" Then Exit Sub

        If PlaylistGrid.Rows.Count <= 0 Then Exit Sub
        PlaylistGrid.Update()
        PlaylistGrid.Refresh()
        Application.DoEvents()

        Dim irow As DataGridViewRow
        Dim i As Integer
        Dim q As DataRow
        Dim view As DataView

        ' A VB array declared with Rows.Count has Rows.Count + 1 slots, so there is room for one
        ' seq per Table2 record. Slot 0 is never written and stays 0.
        Dim seqrem(MusicDataSet.Table2.Rows.Count) As Integer ' this itme i had to do to get the SEQ from the fuckn dataset to remoce follwing rows
        ' dont reset the variable with a REDIM or the save throws a error when the new SEQ is added back to the db, ok to make it too big, this guy is throwing me.

        Dim seqremIdx As Integer = 0

        ' Each Remove shrinks SelectedRows. Walking from the last index down keeps the indexes
        ' still to be visited valid.
        For i = PlaylistGrid.SelectedRows.Count - 1 To 0 Step -1   ' update the data sourc e before you delete the rows
            For Each q In MusicDataSet.Table2.Rows
                ' Only records under the playlist name shown in ToolStripLabel2 and not yet taken are
                ' matched. The first full match ends the scan, so each selected row removes one record.
                If q.Item("ID") = ToolStripLabel2.Text AndAlso Array.IndexOf(seqrem, CInt(q.Item("seq"))) < 0 Then
                    If q.Item("artist") = PlaylistGrid.SelectedRows(i).Cells.Item("artist").Value Then
                        If q.Item("title") = PlaylistGrid.SelectedRows(i).Cells.Item("title").Value Then
                            If q.Item("path") = PlaylistGrid.SelectedRows(i).Cells.Item("path").Value Then
                                If q.Item("filename") = PlaylistGrid.SelectedRows(i).Cells.Item("filename").Value Then

                                    ' The index is raised before the store, so the first match
                                    ' lands in slot 1.
                                    seqremIdx += 1
                                    seqrem(seqremIdx) = q.Item("seq")

                                    playcnt -= 1
                                    Exit For

                                End If
                            End If
                        End If
                    End If
                End If
            Next
            Try  ' remove rows but ignore any errors if the fucker just does not delete
                PlaylistGrid.Rows.Remove(PlaylistGrid.SelectedRows(i))
            Catch
            End Try

        Next

        ' Trims the array to the slots in use. For example, two matches give an upper bound of 2,
        ' with seqs in slots 1 and 2.
        ReDim Preserve seqrem(seqremIdx)
        For i = 0 To seqrem.GetUpperBound(0)

            ' Zero entries, including the unused slot 0, are not looked up.
            If seqrem(i) = 0 Then
                Continue For
            End If

            Dim row2del As musicDataSet.Table2Row

            ' FindByseq looks the record up by its seq key. Delete only marks the row, and the
            ' adapter Update below removes it from the database.
            row2del = MusicDataSet.Table2.FindByseq(seqrem(i))

            row2del.Delete()

        Next


        PlaylistGrid.Update()
        PlaylistGrid.Refresh()
        Application.DoEvents()

        view = New DataView(MusicDataSet.Table2)
        ' Apostrophes are doubled for the filter expression. A name such as Rock 'n Roll becomes
        ' ID = 'Rock ''n Roll'.
        view.RowFilter = "ID = '" & Replace(ToolStripLabel2.Text, "'", "''") & "'"
        view.Sort = "sortorder"

        ' With no records left for this playlist, renumbering is skipped and only the deletions
        ' are saved.
        If view.Count = 0 Then
            GoTo jump
        End If

        ' Gives each grid row a position starting at 1. The same values are copied into the view
        ' row at the same position, so the stored order follows the grid.
        Dim codecount As Integer = 1
        Dim rowcnt As Integer
        rowcnt = PlaylistGrid.Rows.Count
        For Each irow In PlaylistGrid.Rows
            irow.Cells("sortorder").Value = codecount

            view.Item(codecount - 1).Row.Item("sortorder") = codecount
            view.Item(codecount - 1).Row.Item("artist") = irow.Cells("artist").Value
            view.Item(codecount - 1).Row.Item("title") = irow.Cells("title").Value
            view.Item(codecount - 1).Row.Item("path") = irow.Cells("path").Value
            view.Item(codecount - 1).Row.Item("filename") = irow.Cells("filename").Value
            codecount += 1
            ' The loop stops once codecount reaches the grid's row count. With 3 grid rows,
            ' positions 1 and 2 are written and the loop exits when codecount becomes 3.
            If codecount >= rowcnt Then
                Exit For
            End If
        Next

jump:

        ' A save error is reported to the user.
        Try
            ' Validate commits pending grid edits, and EndEdit pushes them into the dataset. The
            ' adapter then sends the table's inserts, updates and deletes to the database.
            Me.Validate() '  update the dataset with the chnages to the grid.
            Table2BindingSource.EndEdit()
            Table2TableAdapter.Update(MusicDataSet.Tables("table2"))
            view.Dispose()
        Catch ex As Exception
            MsgBox("A problem has occured saving the playlist!" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Save error...")
        End Try

        Call DoPlayTime()

    End Sub

    ''' <summary>
    ''' Marks the first library row whose filename and path match the given track, ignoring case and
    ''' surrounding spaces. The row gets its playlist check and its position. The artist and title
    ''' arguments take no part in the match.
    ''' </summary>
    Private Sub SelectTrackInLibrary(ByVal PLpos As Integer, ByVal PLartist As String, ByVal PLtitle As String, ByVal PLfilename As String, ByVal PLpath As String)

        Dim row As DataGridViewRow = Nothing

        For Each row In DataGridView1.Rows
            If LCase(Trim(row.Cells("FilenameDataGridViewTextBoxColumn").Value)) = LCase(Trim(PLfilename)) Then
                If LCase(Trim(row.Cells("filepath").Value)) = LCase(Trim(PLpath)) Then
                    row.Cells("playlist").Value = True
                    row.Cells("playlistorder").Value = Trim(PLpos)
                    Exit For
                End If
            End If
        Next

        row.Dispose()

    End Sub


    ''' <summary>
    ''' Loads the current playlist into the library grid. Its tracks are checked there and sorted to
    ''' the top in playlist order, and playback can then start.
    ''' </summary>
    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ToolStripLabel2.Text = "" Then Exit Sub
        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor

        ' The library is saved before Table1 is refilled from the database.
        Call SaveLibrary()
        Find.Close()

        Table1TableAdapter.Fill(MusicDataSet.Table1)
        ToolStripLabel1.Text = "1 of " & DataGridView1.RowCount
        ' The autofilter is removed so that every library row can be reset and matched below.
        DataGridViewAutoFilterColumnHeaderCell.RemoveFilter(DataGridView1)

        For i = 0 To DataGridView1.Rows.Count - 1 ' first clear all the value in the library or alkl 
            DataGridView1.Item("playlist", i).Value = False ' the check mark are not removed in the GUI.
            ' 999999 is larger than any playlist position, so unmarked tracks sort after the
            ' marked ones.
            DataGridView1.Item("playlistorder", i).Value = 999999
        Next

        DataGridView1.CurrentCell = Nothing


        Dim row As DataGridViewRow
        For Each row In PlaylistGrid.Rows ' now loop trhough the playlist and check off these tracks.
            ' A row with no artist or no filename ends the pass, so rows below it are not marked.
            If row.Cells("artist").Value Is Nothing Then Exit For
            If IsDBNull(row.Cells("artist").Value) Then Exit For
            If row.Cells("artist").Value = "" Then Exit For

            If row.Cells("filename").Value Is Nothing Then Exit For
            If IsDBNull(row.Cells("filename").Value) Then Exit For
            If row.Cells("filename").Value = "" Then Exit For

            ' The playlist's sortorder becomes the track's playlistorder in the library.
            Call SelectTrackInLibrary(row.Cells("sortorder").Value, row.Cells("artist").Value, row.Cells("title").Value, row.Cells("filename").Value, row.Cells("path").Value)
        Next

        ' The marks are committed first, as the sort leaves a row still being edited in place.
        Table1BindingSource.EndEdit()
        ' An ascending sort puts positions 1, 2, 3 first and the 999999 rows after them.
        DataGridView1.Sort(playlistorder, ComponentModel.ListSortDirection.Ascending)
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Rows(0).Selected = True
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells("ArtistDataGridViewTextBoxColumn")

        ' force a select playlist.

        ToolStripComboBox1.SelectedItem = "Play Checked"

        ' With the playplaylist setting on, the left panel is collapsed and playback starts from
        ' the first row.
        If My.MySettings.Default("playplaylist") = True Then
            SplitContainer1.Panel1Collapsed = 1
        End If


        Me.Cursor = Cursors.Default

        If My.MySettings.Default("playplaylist") = True Then
            Call playit("ToolStripButton16")
        End If

        Call DoStuffWhenTrackChanges()

    End Sub


    ''' <summary>
    ''' Appends the library tracks whose check column is TRUE to the current playlist. A new row
    ''' goes to both the grid and Table2, and the table is then saved.
    ''' </summary>
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ToolStripLabel2.Text = "" Then  ' add selected tracks to a the current playlist
            MsgBox("Select a play List Name from the bottom left hand play list view.", vbInformation, "No Play List Selected....")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        DataGridView1.EndEdit()
        ' AcceptChanges marks every pending dataset change as unchanged. The Update below then
        ' sends only the Table2 rows added in this loop.
        MusicDataSet.AcceptChanges()

        Dim view As New DataView(MusicDataSet.Table1)
        view.RowFilter = "check = TRUE"

        Dim row As DataGridViewRow
        Dim irow As DataRow
        Dim rowIdx As Integer = 0

        For rowIdx = 0 To view.Count - 1
            ' Checked tracks without an artist or title are not added.
            If view(rowIdx).Row.Item("artist") Is Nothing Then Continue For
            If IsDBNull(view(rowIdx).Row.Item("artist")) Then Continue For
            If view(rowIdx).Row.Item("artist") = "" Then Continue For

            If view(rowIdx).Row.Item("title") Is Nothing Then Continue For
            If IsDBNull(view(rowIdx).Row.Item("title")) Then Continue For
            If view(rowIdx).Row.Item("title") = "" Then Continue For

            For Each row In PlaylistGrid.Rows ' if track already in playlist skip
                If row.Cells("artist").Value = view(rowIdx).Row.Item("artist") Then
                    If row.Cells("title").Value = view(rowIdx).Row.Item("title") Then
                        If row.Cells("filename").Value = view(rowIdx).Row.Item("filename") Then
                            If row.Cells("path").Value = view(rowIdx).Row.Item("filepath") Then
                                ' A track is a duplicate only when artist, title, filename, path
                                ' and playlist ID all match an existing grid row.
                                If row.Cells("ID").Value = ToolStripLabel2.Text Then
                                    GoTo skiptrack
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' playcnt supplies the new track's position. With 7 tracks counted, the new one gets
            ' sortorder 8.
            playcnt += 1
            ' The values are given in the grid's column order: artist, title, path, filename, ID,
            ' sortorder.
            PlaylistGrid.Rows.Add(view(rowIdx).Row.Item("artist"), view(rowIdx).Row.Item("title"), view(rowIdx).Row.Item("filepath"), view(rowIdx).Row.Item("filename"), ToolStripLabel2.Text, playcnt)

            irow = MusicDataSet.Tables("table2").NewRow
            irow("sortorder") = playcnt
            ' Table2 receives trimmed values, while the grid row keeps the library values as they
            ' are.
            irow("artist") = Trim(view(rowIdx).Row.Item("artist"))
            irow("title") = Trim(view(rowIdx).Row.Item("title"))
            irow("path") = Trim(view(rowIdx).Row.Item("filepath"))
            irow("filename") = Trim(view(rowIdx).Row.Item("filename"))
            irow("ID") = ToolStripLabel2.Text
            MusicDataSet.Tables("table2").Rows.Add(irow)

' Duplicates jump here and continue with the next checked track.
skiptrack:

        Next

        view.Dispose()

        Me.Validate() '  update the dataset with the chnages to the grid.
        Table2BindingSource.EndEdit()
        Table2TableAdapter.Update(MusicDataSet.Tables("table2"))

        Me.Cursor = Cursors.Default
        Call DoPlayTime()

    End Sub


    ''' <summary>
    ''' Moves the dragged row to the row under the drop point. It then rewrites all of this
    ''' playlist's Table2 records in the new order and saves them.
    ''' </summary>
    Private Sub PlaylistGrid_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' The mouse locations are relative to the screen, so they must be 
        ' converted to client coordinates. 

        Dim clientPoint As Point = _
                        Me.PlaylistGrid.PointToClient(New Point(e.X, e.Y))

        ' Get the row index of the item the mouse is below. 
        Dim hitRowIndex As Integer = PlaylistGrid.HitTest(clientPoint.X, clientPoint.Y).RowIndex

        ' A drop outside the data rows, where the hit test gives -1, changes nothing.
        If hitRowIndex < 0 Or hitRowIndex >= Me.PlaylistGrid.Rows.Count Then
            Exit Sub
        End If

        Dim rowIndexFromMouseDown As DataGridViewRow = Me.PlaylistGrid.Rows(hitRowIndex)

        ' This is the row handed to DoDragDrop in PlaylistGrid_MouseDown.
        Dim rowToMove As DataGridViewRow = CType(e.Data. _
               GetData(GetType(DataGridViewRow)), DataGridViewRow)


        ' The insert index is read after the removal, so the moved row always lands just above the
        ' target. Dragging row 1 onto row 4 removes it, leaving the target at 3, and inserts at 3.
        ' Dragging row 4 onto row 1 inserts at 1.
        If rowIndexFromMouseDown.Index <> rowToMove.Index Then
            PlaylistGrid.Rows.RemoveAt(rowToMove.Index)
            PlaylistGrid.Rows.Insert(rowIndexFromMouseDown.Index, rowToMove)

            ' Every record of this playlist is marked deleted and then added again in grid order.
            For Each q As DataRow In MusicDataSet.Table2.Rows
                If q.Item("ID") = ToolStripLabel2.Text Then
                    q.Delete()
                End If
            Next

            ' Positions restart at 1 and stop when codecount reaches the grid's row count, the
            ' same limit used when tracks are removed.
            Dim codecount As Integer = 1
            Dim rowcnt As Integer
            rowcnt = PlaylistGrid.Rows.Count
            For Each irow As DataGridViewRow In PlaylistGrid.Rows
                Dim row As DataRow
                row = MusicDataSet.Tables("table2").NewRow
                row("sortorder") = codecount
                row("artist") = irow.Cells("artist").Value
                row("title") = irow.Cells("title").Value
                row("path") = irow.Cells("path").Value
                row("filename") = irow.Cells("filename").Value
                row("ID") = ToolStripLabel2.Text
                MusicDataSet.Tables("table2").Rows.Add(row)
                codecount += 1
                If codecount >= rowcnt Then
                    Exit For
                End If
            Next

            ' update the table and writer back to the db
            Me.Validate()
            Table2BindingSource.EndEdit()
            Table2TableAdapter.Update(MusicDataSet.Tables("table2"))

        End If

    End Sub


    Private Sub PlaylistGrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only a dragged playlist row is taken. Copy must match the effect allowed by DoDragDrop,
        ' or DragDrop is not raised.
        If e.Data.GetDataPresent(GetType(DataGridViewRow)) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Auto-scrolls the grid while a row is dragged near its top or bottom edge. Each DragOver
    ''' event moves one row.
    ''' </summary>
    Private Sub PlaylistGrid_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Copy

        ' PointToScreen is the form's method, so the grid's Location is taken as form client
        ' coordinates. The top zone reaches 84 pixels below the grid's top edge.
        If e.Y <= PointToScreen(New Point(PlaylistGrid.Location.X, PlaylistGrid.Location.Y)).Y + 84 Then
            If PlaylistGrid.FirstDisplayedScrollingRowIndex > 0 Then
                PlaylistGrid.FirstDisplayedScrollingRowIndex -= 1
            End If
        End If

        ' The bottom zone is the last 10 pixels above the grid's bottom edge. Scrolling stops
        ' before the last row becomes the first one displayed.
        If e.Y >= PointToScreen(New Point(PlaylistGrid.Location.X + PlaylistGrid.Width, PlaylistGrid.Location.Y + PlaylistGrid.Height)).Y - 10 Then
            If PlaylistGrid.FirstDisplayedScrollingRowIndex >= 0 AndAlso PlaylistGrid.FirstDisplayedScrollingRowIndex < PlaylistGrid.Rows.Count - 1 Then
                PlaylistGrid.FirstDisplayedScrollingRowIndex += 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' A left press on a data row starts dragging that row. Header hits give a negative row index
    ''' and are ignored.
    ''' </summary>
    Private Sub PlaylistGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim hitTestInfo As DataGridView.HitTestInfo

            ' Get the row index of the item the mouse is below. 
            hitTestInfo = PlaylistGrid.HitTest(e.X, e.Y)

            If hitTestInfo.RowIndex >= 0 Then
                ' Remember the point where the mouse down occurred.  
                Dim rowToDrag As DataGridViewRow = _
                    PlaylistGrid.Rows(hitTestInfo.RowIndex)

                If Not (rowToDrag Is Nothing) Then
                    ' DoDragDrop returns only when the drag ends. The Copy effect must match the
                    ' one set in DragEnter and DragOver.
                    PlaylistGrid.DoDragDrop(rowToDrag, _
                        DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the form's minimum width to the space the main toolbar's listed items need. For each
    ''' item this is its width plus its left and right margins.
    ''' </summary>
    Private Sub CalcMinFormWidth()
        Dim ttlwidth As Integer

        ttlwidth += ToolStripButton21.Width
        ttlwidth += ToolStripButton21.Margin.Left
        ttlwidth += ToolStripButton21.Margin.Right

        ttlwidth += ToolStripButton11.Width
        ttlwidth += ToolStripButton11.Margin.Left
        ttlwidth += ToolStripButton11.Margin.Right

        ttlwidth += ToolStripLabel1.Width
        ttlwidth += ToolStripLabel1.Margin.Left
        ttlwidth += ToolStripLabel1.Margin.Right

        ttlwidth += ToolStripSeparator1.Width
        ttlwidth += ToolStripSeparator1.Margin.Left
        ttlwidth += ToolStripSeparator1.Margin.Right

        ttlwidth += ToolStripButton4.Width
        ttlwidth += ToolStripButton4.Margin.Left
        ttlwidth += ToolStripButton4.Margin.Right

        ttlwidth += ToolStripButton3.Width
        ttlwidth += ToolStripButton3.Margin.Left
        ttlwidth += ToolStripButton3.Margin.Right

        ttlwidth += ToolStripButton2.Width
        ttlwidth += ToolStripButton2.Margin.Left
        ttlwidth += ToolStripButton2.Margin.Right

        ttlwidth += ToolStripButton6.Width
        ttlwidth += ToolStripButton6.Margin.Left
        ttlwidth += ToolStripButton6.Margin.Right

        ttlwidth += ToolStripSeparator2.Width
        ttlwidth += ToolStripSeparator2.Margin.Left
        ttlwidth += ToolStripSeparator2.Margin.Right

        ttlwidth += ToolStripComboBox1.Width
        ttlwidth += ToolStripComboBox1.Margin.Left
        ttlwidth += ToolStripComboBox1.Margin.Right

        ttlwidth += MyProgressBar.Width
        ttlwidth += MyProgressBar.Margin.Left
        ttlwidth += MyProgressBar.Margin.Right

        ttlwidth += VolumeCtl.Width
        ttlwidth += VolumeCtl.Margin.Left
        ttlwidth += VolumeCtl.Margin.Right

        ' The overflow button's width is added once, and so is the width of one frame border.
        ttlwidth += ToolStrip1.OverflowButton.Width

        ttlwidth += SystemInformation.FrameBorderSize.Width
        form1MinWidth = ttlwidth
        ' form1MinHeight is kept as the minimum height.
        Me.MinimumSize = New Size(form1MinWidth, form1MinHeight)

    End Sub

    ''' <summary>
    ''' The minimum is recomputed as each resize starts, so it uses the items' current widths.
    ''' </summary>
    Private Sub Form1_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs)
        Call CalcMinFormWidth()
    End Sub


    ''' <summary>
    ''' While Form2 can take focus and its karaoke item is checked, it recalculates its scroll
    ''' position as this form is resized.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Form2.CanFocus Then
            If Form2.KaraokeToolStripMenuItem.Checked Then
                Form2.calcscrollposition()
            End If
        End If
    End Sub

    Private Sub fittoolstriphelpitem()

    End Sub

    ''' <summary>
    ''' Runs once the form is first displayed. It does nothing if userconfigerror was set.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs)

        If userconfigerror Then
            Exit Sub
        End If

        ' Marks loading as complete before the timers and settings work below.
        MainFormLoadingComplete = True

        Call Application.DoEvents()

        If My.MySettings.Default("autoupdate") = True Then
            VersionTimer.Enabled = True
            versionsender = "form1"
        End If

        ' Intervals are in milliseconds: 10 seconds for statistics and 2 seconds for the version
        ' check.
        StatsTimer.Interval = 10000
        VersionTimer.Interval = 2000

        Try
            ' Raises the usage count and saves the settings. A failure on save is reported, and
            ' startup continues.
            My.MySettings.Default("usage") = My.MySettings.Default("usage") + 1
            ' While nextstatsdate still holds "00:00:00", it is set to one day from now.
            If My.MySettings.Default("nextstatsdate") = "00:00:00" Then
                My.MySettings.Default("nextstatsdate") = DateAdd(DateInterval.Day, 1, Now)
            End If
            Call My.MySettings.Default.Save()
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try

        StatsTimer.Enabled = True

        Call fittoolstriphelpitem()

        ' An empty library opens the Getting_Started dialog modally.
        If DataGridView1.Rows.Count = 0 Then
            Getting_Started.ShowDialog()
        End If

    End Sub


End Class
