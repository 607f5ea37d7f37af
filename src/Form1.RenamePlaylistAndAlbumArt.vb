' Renames the open playlist and opens the album art dialog for one selected track. The playlist
' rename prompts for a name until one passes the checks or the prompt is left empty. It then
' changes the ID of every matching Table2 row and saves the table through the table adapter. Only
' after that does it update the list box entry and ToolStripLabel2, which holds the open
' playlist's name.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub RenamePlaylistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenamePlaylistToolStripMenuItem.Click
        If ListBox1.Items.Count = 0 Then Exit Sub

        If ToolStripLabel2.Text = "" Then
            MsgBox("Open the Playlist you wish to rename first.", MsgBoxStyle.Information, "No Play List Opened...")
            Exit Sub
        End If

start:
        ' Each retry through the start label comes back here, with the current name as the prompt
        ' title.
        Dim newname As String = InputBox("New Playlist Name: ", ToolStripLabel2.Text)
        If newname = "" Then Exit Sub

        ' This compares the raw input, before it is trimmed and cased.
        If newname = ToolStripLabel2.Text Then
            MsgBox("Playlist name in use, choose another!", MsgBoxStyle.Information, "Duplicate...")
            GoTo start
        End If
        'see if the new playlist name already exists as a listbox item
        Dim index As Integer
        Dim oldname As String = ToolStripLabel2.Text
        ' Trimmed and proper-cased, so " rock  mix" becomes "Rock  Mix"; later checks and the
        ' saved ID use this form.
        newname = StrConv(Trim(newname), VbStrConv.ProperCase)

        Dim i, ii As Integer

        If ListBox1.Items.Count <> 0 Then
            For i = 0 To ListBox1.Items.Count - 1
                If ListBox1.Items.Item(i.ToString) = newname Then
                    MsgBox("Playlist name in use, choose another!", MsgBoxStyle.Information, "Duplicate...")
                    GoTo start
                End If
            Next
        End If

        If Len(newname) > 28 Then
            MessageBox.Show("Play List name is too long, input another. (max 28)", _
                    "Invalid name...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo start
        End If

        ' Cleared before the call and read after it, so a value left by an earlier check cannot
        ' reject this name.
        invalidstring = False
        Call Check4Invalids(newname, "New PlayList name")
        If invalidstring = True Then GoTo start
        Dim MyRow As DataRow
        'Create array to hold the SEQ values being renamed
        Dim PlayListIdSeq(MusicDataSet.Table2.Rows.Count) As Integer

        ' Starts at -1 so that after the loop q is the index of the last matching seq.
        Dim q As Integer = -1 'to def true count of playlist seqs
        For Each MyRow In MusicDataSet.Table2.Rows
            If MyRow.Item("ID") = oldname Then
                q = q + 1
                PlayListIdSeq(q) = MyRow.Item("seq")
            End If
        Next
        ' Shrinks the array to the number of matches; with no matches q is -1 and the array is
        ' empty.
        ReDim Preserve PlayListIdSeq(q)

        'traverse all the sequences numbers and update...
        For index = 0 To PlayListIdSeq.GetUpperBound(0)
            ' Seq values of zero are skipped.
            If PlayListIdSeq(index) <> 0 Then
                MyRow = MusicDataSet.Table2.FindByseq(PlayListIdSeq(index))
                MyRow.Item("ID") = newname
            End If
        Next
        PlaylistGrid.Update()
        PlaylistGrid.Refresh()
        Application.DoEvents()
        ' Pending grid edits are committed before the adapter writes Table2 back to the database.
        Me.Validate()
        Table2BindingSource.EndEdit()
        Me.Table2TableAdapter.Update(Me.MusicDataSet.Tables("table2"))

        ' The list box and label change only after the database update.
        For ii = 0 To (ListBox1.Items.Count - 1)
            If ListBox1.Items.Item(ii.ToString) = oldname Then
                ListBox1.Items.Item(ii.ToString) = newname
                ToolStripLabel2.Text = newname
                Exit For
            End If
        Next

    End Sub

    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click
        ' Does nothing while recording or paused.
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        My.Forms.Find.Close()
        If ColumnsFilteredCount > 1 Then
            MsgBox("Your current view has been filtered by more than one column header filter." & vbCrLf & vbCrLf & "Only one column header filter can be in effect when editing Tags.", MsgBoxStyle.Information, "Multiple column header filters..")
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Count = 1 Then 'show if one and one only...
            ' The dialog is disposed after it closes, so My.Forms creates a new one the next time
            ' it opens.
            My.Forms.albumart.ShowDialog()
            My.Forms.albumart.Dispose()
        Else
            MsgBox("Select a single track before opening AlbumArt.", MsgBoxStyle.Information, "Incorrect selection...")
            Exit Sub
        End If
    End Sub

End Class
