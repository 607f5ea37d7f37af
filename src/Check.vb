''' <summary>
''' Checks that each library track with a non-negative seq exists on disk and lets the user repair
''' the missing ones. Button1_Click takes a snapshot of the tracks, sorted by folder and file, then
''' walks it. It calls DoEvents while it waits so that the Skip, Locate, Remove, Stop and close
''' handlers can run. Each handler only sets buttonclicked and stopwaiting, which the wait loop
''' polls. A located file rewrites the row's filename and filepath, removals are deleted after the
''' loop, and the library is saved only when a row was updated.
''' </summary>
Public Class check
    ''' <summary>
    ''' True only when title came from the file dialog on this pass; when False, the same-folder
    ''' option builds title from path and the stored file name instead.
    ''' </summary>
    Public fileselected As Boolean
    ''' <summary>
    ''' Folder of the last located file, ending in the separator. It seeds the dialog and the
    ''' same-folder lookup for later tracks, and Load does not reset it.
    ''' </summary>
    Public path As String
    ''' <summary>
    ''' Setting it True ends the wait loop for a missing track. Load sets it True, so nothing waits
    ''' until a missing track clears it.
    ''' </summary>
    Public stopwaiting As Boolean
    ''' <summary>
    ''' Holds "", "locate", "remove", "skip" or "cancel". Only "cancel" is kept when a new wait
    ''' begins.
    ''' </summary>
    Public buttonclicked As String
    ''' <summary>
    ''' Starts a check and also stops one. A Stop click arrives here as a nested call from a
    ''' DoEvents inside the running loop; it only sets "cancel", which ends that loop at its next
    ''' check or wait.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Button1.Text = "Start Checking" Then
            buttonclicked = ""
            Button1.Text = "Stop Checking"
        ElseIf Button1.Text = "Stop Checking" Then
            stopwaiting = True
            buttonclicked = "cancel"
            Button1.Enabled = False
            Exit Sub
        End If
        ' Sized one past the row count, so it can hold a seq for every row; after the loop it is
        ' trimmed to drcounter entries.
        Dim deletedrows(Form1.MusicDataSet.Table1.Rows.Count) As Integer
        Dim drcounter As Integer = 0
        Dim deletedseq(Form1.MusicDataSet.Table1.Rows.Count) As Integer
        Dim dscounter As Integer = 0
        ProgressBar1.Visible = True
        Dim inputfile As String = ""
        Dim trackcounter As Integer = 0
        Dim title As String
        Dim miss As Integer = 0
        Dim updatedcount As Integer = 0
        Dim skipcount As Integer = 0
        Dim missing As String = ""
        Dim dv As DataView = New DataView(Form1.MusicDataSet.Table1)
        ' The folder-then-name order puts the tracks of one folder next to each other, which suits
        ' reusing path for the next missing file.
        dv.RowFilter = "seq >= 0"
        dv.Sort = "filepath, filename"
        If dv.Count = 0 Then
            MsgBox("No tracks found in library to check.", MsgBoxStyle.Information, "No tracks...")
            Me.Close()
            Exit Sub
        End If
        ProgressBar1.Maximum = dv.Count - 1
        ' Name, folder and seq are copied in view order, so the row edits made during the loop
        ' cannot reorder the walk. Seq is held as text and converted back by FindByseq.
        Dim tracklist(2, Form1.MusicDataSet.Table1.Rows.Count - 1) As String
        Dim index As Integer = 0
        For q = 0 To dv.Count - 1
            tracklist(0, q) = dv(q).Row.Item("filename")
            tracklist(1, q) = dv(q).Row.Item("filepath")
            tracklist(2, q) = dv(q).Row.Item("seq")
        Next
        For q = 0 To dv.Count - 1

            If buttonclicked = "cancel" Then
                Button1.Enabled = True
                Exit For
            End If

            ProgressBar1.Value = q
            inputfile = tracklist(1, q) + tracklist(0, q)

            Label1.Text = "Checking " + inputfile

            ' Lets the label repaint and lets a Stop click or a form close set "cancel" before the
            ' file is tested.
            Application.DoEvents()

            If My.Computer.FileSystem.FileExists(inputfile) = False Then
                miss = miss + 1
                fileselected = False
                If CheckBox1.Checked Then
                    ' With the same-folder option on, no buttons are shown and the stored file
                    ' name is looked for directly in path.
                    GoTo 1049
                End If
WAITFORBUTTON:
                ' A Stop or close that came while the track was checked keeps its cancel and ends
                ' the wait at once.
                If buttonclicked <> "cancel" Then
                    stopwaiting = False
                    buttonclicked = ""
                End If
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                CheckBox1.Visible = True
                Button4.Focus()
                Label1.Text = "MISSING: " + inputfile
                ' Polls every 100 ms. Only a button handler, a Stop click or a form close can set
                ' stopwaiting and end the wait.
                Do While stopwaiting = False
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(100)
                Loop
                Button3.Visible = False
                Button4.Visible = False
                Button5.Visible = False
                CheckBox1.Visible = False

                If buttonclicked = "cancel" Then
                    Button1.Enabled = True
                    Exit For
                ElseIf buttonclicked = "skip" Then
                    skipcount = skipcount + 1
                    GoTo SHOWCOUNTS
                ElseIf buttonclicked = "remove" Then
                    ' Removal is deferred, so the row stays until the loop ends and still passes
                    ' through NextTrack.
                    deletedrows(drcounter) = tracklist(2, q)
                    drcounter = drcounter + 1
                End If
                If buttonclicked = "locate" Then
LOCATEMISSING:

                    title = ""
                    fileselected = False
                    Dim findfile As OpenFileDialog = New OpenFileDialog()

                    ' Opens the dialog in the last folder used, so neighbouring missing tracks in
                    ' the sorted list start where the previous one was found.
                    If path <> "" Then
                        findfile.InitialDirectory = path
                    Else
                        findfile.InitialDirectory = My.Settings.mp3path
                    End If
                    findfile.Filter = "MP3 Tracks |*.mp3;*.mp3; |iTune Tracks (*.m4a)|*.m4a" ' mp3 and m4a files
                    findfile.FilterIndex = 1
                    findfile.Title = "Locate track: " + tracklist(0, q)
                    findfile.FileName = ""
                    findfile.Multiselect = False
                    findfile.ShowDialog()
                    title = findfile.FileName   ' title is user selection with full path
                    If title = "" Then
                        GoTo WAITFORBUTTON
                    End If
                    fileselected = True
                    Dim n As Integer
                    Dim n1 As Integer

                    Dim filename As String
                    Dim fpath As String
                    ' For "C:\Music\a.mp3" n is 9, so path becomes "C:\Music\" and fpath becomes
                    ' "a.mp3".
                    n = InStrRev(title, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text) 'look for last \ in path
                    If n = 0 Then
                        GoTo REDO
                    End If
                    path = Mid(title, 1, n)
                    fpath = Mid(title, n + 1)
1049:
                    If CheckBox1.Checked Then
                        If path = "" Then
                            n = InStrRev(title, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text) 'look for last \ in path
                            If n = 0 Then
                                GoTo REDO
                            End If
                            path = Mid(title, 1, n)
                        Else
                            ' if user has selected a path to use for all subsequent finds, use it
                            If fileselected = False Then
                                ' Assumes the file kept its name and only changed folder, e.g.
                                ' path "D:\Songs\" plus "a.mp3".
                                title = path + tracklist(0, q)
                            End If
                            ' A missing file here sends the user back to the buttons and does not
                            ' count as a skip.
                            If My.Computer.FileSystem.FileExists(title) = False Then 'make sure title file in path actually exists
                                MsgBox("When using 'Use the same folder' option, the file " + tracklist(0, q) + vbCrLf + vbCrLf + "could not be located." + vbCrLf + vbCrLf + path, MsgBoxStyle.Information, "Track not found in folder...")
                                GoTo WAITFORBUTTON
                            End If
                        End If
                    End If
                    ' The title is split again because it may come from the dialog or from path
                    ' plus the stored name.
                    n1 = InStrRev(title, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text) 'look for last \ in path
                    If n1 <> 0 Then
                        path = Mid(title, 1, n1)
                        filename = Mid(title, n1 + 1)
                        Dim currentext As String = System.IO.Path.GetExtension(filename)
                        currentext = LCase(currentext)
                        ' The extension is lowercased, so ".MP3" passes, while ".wav" or a name
                        ' with no extension goes to REDO.
                        If currentext = "" Then
                            GoTo REDO
                        End If
                        If currentext <> ".mp3" And currentext <> ".m4a" Then
                            GoTo REDO
                        End If

                        ' path and title okay so go ahead and use them
                        Dim currow As musicdataset.table1row
                        ' The row is found again by its seq because the snapshot holds only copies
                        ' of the values.
                        currow = Form1.MusicDataSet.Table1.FindByseq(tracklist(2, q)) ' find it using the sequence number
                        currow.Item("filename") = filename
                        currow.Item("filepath") = path
                        updatedcount = updatedcount + 1
                        GoTo NextTrack
                    End If
REDO:
                    ' Answering No counts the track as skipped; Yes reopens the dialog for the
                    ' same track.
                    Select Case MessageBox.Show("Invalid File, locate another?", "Invalid file...", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case MsgBoxResult.Yes
                            GoTo LOCATEMISSING
                    End Select
                    skipcount = skipcount + 1
                    GoTo SHOWCOUNTS
                End If
            Else
                trackcounter = trackcounter + 1
            End If
            '*****************************************************
NextTrack:
            Dim changedrow As musicdataset.table1row
            changedrow = Form1.MusicDataSet.Table1.FindByseq(tracklist(2, q))

            ' The karaoke flag is recomputed for every track that reaches here: found, updated or
            ' marked for removal.
            If IsDBNull(changedrow.Item("karaoketimes")) Then
                changedrow.Item("karaoke") = False
            Else
                changedrow.Item("karaoke") = True
            End If

            '*****************************************************
SHOWCOUNTS:
            ' Skips and invalid files jump straight here, so their rows keep their old karaoke
            ' flag.
            updatedLabel.Text = "Tracks Okay " + CStr(trackcounter) + ", Missing " + CStr(miss) + ", of which " + CStr(updatedcount) + " were updated, " + CStr(skipcount) + " were skipped and " + CStr(drcounter) + " were removed."

        Next

        ' With no removals drcounter is 0, and the ReDim to -1 leaves an empty array, so the
        ' delete loop does not run.
        ReDim Preserve deletedrows(drcounter - 1)
        If deletedrows.Length > 0 Then
            For x = 0 To deletedrows.GetUpperBound(0)
                Dim delrow1 As musicdataset.table1row
                delrow1 = Form1.MusicDataSet.Table1.FindByseq(deletedrows(x))
                ' Rows are deleted only after the walk, so the seq lookups made inside the loop
                ' still find every row.
                delrow1.Delete()
            Next
        End If
        If buttonclicked = "cancel" Then
            Label1.Text = "Cancelled checking file locations."
        Else
            Label1.Text = "Finished checking file locations."
        End If

        ' Removals alone do not trigger SaveLibrary; only an updated location does.
        If updatedcount > 0 Then
            Form1.SaveLibrary()
        End If
        Button1.Text = "Start Checking"
        If Form1.DataGridView1.RowCount = 0 Then
            Form1.ToolStripLabel1.Text = "0 of 0"
        Else
            ' Refreshes the main form's position label, because removed rows may have changed the
            ' grid's row count.
            Form1.ToolStripLabel1.Text = Form1.DataGridView1.CurrentCell.RowIndex + 1 & " of " & Form1.DataGridView1.RowCount
        End If
    End Sub

    Private Sub check_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Ends any wait and makes the running loop stop at its next check, so closing the form
        ' does not leave the loop spinning.
        stopwaiting = True
        buttonclicked = "cancel"
    End Sub

    Private Sub check_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 reaches this handler because Load turns on KeyPreview.
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath + "\mp3player.chm", HelpNavigator.Topic, "options.htm")
        End If
    End Sub

    Private Sub check_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        CentreMe(Me)
        buttonclicked = ""
        ' Starting True means nothing blocks until a missing track clears it.
        stopwaiting = True
        CheckBox1.Checked = False
        Button1.Enabled = True
        Label1.Text = "Press 'Start Checking' to check if library tracks are on disk..."
        ProgressBar1.Value = 0
        ProgressBar1.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Locate: the loop opens a file dialog for the current missing track.
        buttonclicked = "locate"
        stopwaiting = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Remove: the track's seq is queued for deletion after the walk.
        buttonclicked = "remove"
        stopwaiting = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Skip: the track is counted as skipped and left unchanged.
        buttonclicked = "skip"
        stopwaiting = True
    End Sub
End Class
