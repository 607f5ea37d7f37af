' Plays music through BASS, answers system window commands and media-key messages, saves the
' player's state when the form closes, and adds files that appear in the music folder to the
' library. WndProc reads button captions such as "Play", "Resume" and "Stop" to learn the playback
' state, then runs the same click handlers the toolbar uses. Maximize and restore also rescale
' Form2's RichTextBox font, and a maximize while minimode is set brings back the saved window
' bounds. Closing saves the library and grid columns before the settings are saved. The folder
' watcher's Created handler runs off the window thread, so grid changes reach the window through
' Invoke and the shared allowaddrows field.
Imports System, System.Windows.Forms
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.DataRow
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn
Imports Un4seen.Bass.AddOn.Fx
Imports TagLib
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Standard Windows system-command values; WndProc compares WParam against the SC_ values only
    ''' when the message is WM_SYSCOMMAND.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Int32 = 274
    Private Const SC_MAXIMIZE As Int32 = 61488
    Private Const SC_MINIMIZE As Int32 = 61472
    Private Const SC_RESTORE As Int32 = 61728
    Private Const SC_CLOSE As Int32 = 61536

    ''' <summary>
    ''' Handles message 793 and system commands, then always passes the message on to the base
    ''' class, except when leaving minimode.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = 793 Then
            ' The command code sits in bits 16 to 27 of LParam. For example, an LParam of
            ' &H000E0000 shifted right by 16 is &HE, and masking with &HFFF gives 14.
            Select Case CInt((m.LParam.ToInt64() >> 16) And &HFFF)
                Case 13
                    ToolStripButton3_Click(Nothing, Nothing)
                Case 14

                    ' Code 14 toggles playback: "Play" or "Resume" goes to the ToolStripButton3
                    ' handler, "Stop" goes to ToolStripButton6. Any other caption does nothing.
                    If ToolStripButton3.Text = "Play" Or ToolStripButton3.Text = "Resume" Then
                        ToolStripButton3_Click(Nothing, Nothing)
                    ElseIf ToolStripButton3.Text = "Stop" Then
                        ToolStripButton6_Click(Nothing, Nothing)
                    End If

                Case 11
                    ToolStripButton2_Click(Nothing, Nothing)
                Case 12
                    ToolStripButton4_Click(Nothing, Nothing)
            End Select
        End If

        If m.Msg = WM_SYSCOMMAND Then
            Select Case m.WParam.ToInt32()
                Case SC_MAXIMIZE
                    ' Fonts change only while Form2 can take focus, so a hidden or disabled Form2
                    ' is left alone.
                    If Form2.CanFocus Then
                        If Form2.FullScreenToolStripMenuItem.Checked Then
                            ' Sizes are offsets from the saved font size. With size 12, maximize
                            ' gives 22 in full screen and 14 otherwise, and restore gives 18 or
                            ' 12.
                            Form2.RichTextBox1.Font = New Font(Form2.RichTextBox1.Font.Name, My.Settings.lyricsfont.Size + 10, Form2.RichTextBox1.Font.Style, Form2.RichTextBox1.Font.Unit)
                        Else
                            Form2.RichTextBox1.Font = New Font(Form2.RichTextBox1.Font.Name, My.Settings.lyricsfont.Size + 2, Form2.RichTextBox1.Font.Style, Form2.RichTextBox1.Font.Unit)
                        End If
                        ' Scroll positions are recomputed only while the caption reads "Stop",
                        ' karaoke is checked and there is text, because the font size just
                        ' changed.
                        If ToolStripButton3.Text = "Stop" Then
                            If Form2.KaraokeToolStripMenuItem.Checked Then
                                If Form2.RichTextBox1.Text.Length > 0 Then
                                    Form2.calcscrollposition()
                                End If
                            End If
                        End If
                    End If
                    ' Leaving minimode brings back the toolbar overflow, the title, the hidden
                    ' button and the saved bounds. MaximumSize of 0,0 removes the size cap.
                    If minimode = True Then
                        ToolStrip1.CanOverflow = True
                        Me.Text = "MP3 Library Player v" & My.Application.Info.Version.ToString
                        ToolStripButton11.Visible = True
                        MyProgressBar.Width = MyProgressBar.Width + 30
                        MyProgressBar.Top = ProgressTopMargin
                        VolumeCtl.Top = VolTopMargin
                        Me.MinimumSize = New System.Drawing.Size(form1MinWidth, form1MinHeight)
                        Me.MaximumSize = New System.Drawing.Size(0, 0)
                        Me.Height = SavedFormHeight
                        Me.Width = SavedFormWidth
                        Me.Left = SavedFormPosX
                        Me.Top = SavedFormPosY
                        minimode = False
                        Me.TopMost = False
                        ' Returning here skips MyBase.WndProc, so the maximize is not carried out
                        ' and the saved size is used instead.
                        Exit Sub
                    End If
                Case SC_MINIMIZE
                Case SC_RESTORE
                    If Form2.CanFocus Then
                        If Form2.FullScreenToolStripMenuItem.Checked Then
                            Form2.RichTextBox1.Font = New Font(Form2.RichTextBox1.Font.Name, My.Settings.lyricsfont.Size + 6, Form2.RichTextBox1.Font.Style, Form2.RichTextBox1.Font.Unit)
                        Else
                            Form2.RichTextBox1.Font = New Font(Form2.RichTextBox1.Font.Name, My.Settings.lyricsfont.Size, Form2.RichTextBox1.Font.Style, Form2.RichTextBox1.Font.Unit)
                        End If
                        If ToolStripButton3.Text = "Stop" Then
                            If Form2.KaraokeToolStripMenuItem.Checked Then
                                If Form2.RichTextBox1.Text.Length > 0 Then
                                    Form2.calcscrollposition()
                                End If
                            End If
                        End If
                    End If
                Case SC_CLOSE
            End Select
        End If
        ' Runs for every message, so the progress bar and volume control stay at their set top
        ' margins.
        MyProgressBar.Top = ProgressTopMargin
        VolumeCtl.Top = VolTopMargin
        MyBase.WndProc(m)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' When the user configuration failed to load, nothing is saved on close.
        If userconfigerror = True Then Exit Sub

        If SplashScreen1.CanFocus Then
            SplashScreen1.Close()
        End If

        StatsTimer.Stop()
        StatsTimer.Enabled = False

        ' An active or paused recording is stopped through the Sound form before the streams are
        ' freed.
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then
            Sound.CheckBox10.Checked = False
            Sound.Button3_Click(Nothing, Nothing)
        End If
        ' Errors from stopping or freeing the BASS handles are ignored so the save steps below
        ' still run.
        Try
            Timer1.Enabled = False
            Bass.BASS_ChannelStop(samplechannel)
            Bass.BASS_StreamFree(samplechannel)
            Bass.BASS_ChannelStop(Stream)
            Bass.BASS_StreamFree(Stream)
            Bass.BASS_StreamFree(decoder)
            Bass.BASS_StreamFree(split)
            Stream = 0
        Catch ex As Exception
        End Try

        ' SaveColumns writes into My.Settings, so it must run before My.Settings.Save below.
        SaveLibrary()
        SaveColumns()

        If Sound.CanFocus Then
            Try
                ' EQ1 to EQ10 are stored as g2 to g11, and only when the Sound form can take
                ' focus.
                My.Settings.Item("g2") = Sound.EQ1.Value
                My.Settings.Item("g3") = Sound.EQ2.Value
                My.Settings.Item("g4") = Sound.EQ3.Value
                My.Settings.Item("g5") = Sound.EQ4.Value
                My.Settings.Item("g6") = Sound.EQ5.Value
                My.Settings.Item("g7") = Sound.EQ6.Value
                My.Settings.Item("g8") = Sound.EQ7.Value
                My.Settings.Item("g9") = Sound.EQ8.Value
                My.Settings.Item("g10") = Sound.EQ9.Value
                My.Settings.Item("g11") = Sound.EQ10.Value
                My.Settings.Item("EqualizerOn") = Sound.CheckBox11.Checked
            Catch ex As Exception
                MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
            End Try
        End If

        Try
            My.Settings.volume = VolumeCtl.Value
            My.Settings.playmode = ToolStripComboBox1.Text
            My.Settings.Item("trackprogressdislaytype") = trackprogressdislaytype
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try
        Try
            ' Bounds are stored only in the Normal state, so maximized or minimized sizes never
            ' replace the restore bounds.
            If Me.WindowState.ToString = "Normal" Then
                My.Settings.Item("WindowTop") = Me.Top
                My.Settings.Item("WindowLeft") = Me.Left
                My.Settings.Item("WindowHeight") = Me.Height
                My.Settings.Item("WindowWidth") = Me.Width
            End If
            My.Settings.Item("WindowState") = Me.WindowState.ToString
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps each grid column as "displayIndex,width,visible,columnIndex", the display index padded
    ''' so that the sorted entries come back in display order, and the sorted column and direction.
    ''' </summary>
    Public Sub SaveColumns()
        Dim sc As New System.Collections.Specialized.StringCollection
        For Each column As DataGridViewColumn In DataGridView1.Columns
            ' Display index 3, width 120, visible, index 5 gives "03,120,True,5". The padding
            ' sorts "03" before "10".
            sc.Add(column.DisplayIndex.ToString("00") & "," & column.Width & "," & column.Visible & "," & column.Index)
        Next
        My.Settings.Item("DataGridViewFormColumns") = sc
        ' With no sorted column, the earlier sort settings stay as they were.
        If DataGridView1.SortedColumn IsNot Nothing Then
            My.Settings.Item("SortedColumnName") = DataGridView1.SortedColumn.Name
            My.Settings.Item("SortedColumnDirection") = If(DataGridView1.SortOrder = Windows.Forms.SortOrder.Descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending)
        End If
    End Sub

    ''' <summary>
    ''' Invoke target for the watcher thread. It applies whatever value allowaddrows held when it
    ''' was called.
    ''' </summary>
    Private Sub AssignAllowUserToAddRows()
        DataGridView1.AllowUserToAddRows = allowaddrows
    End Sub
    ''' <summary>
    ''' Invoke target that refreshes bound controls. Errors are ignored.
    ''' </summary>
    Private Sub ResetTable1Bindings()
        Try
            Table1BindingSource.ResetBindings(True)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Raised on a watcher thread for new files and folders. A new folder fails File.Exists and
    ''' returns at once.
    ''' </summary>
    Private Sub watchfolder_Created(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        If e.ChangeType = IO.WatcherChangeTypes.Created Then
            ' Waits until the file can be opened with no sharing, which means its writer has
            ' finished. It retries every 100 ms on IOException and gives up if the file
            ' disappears.
            Do
                If Not System.IO.File.Exists(e.FullPath) Then
                    Exit Sub
                End If
                Try
                    Dim fs As New IO.FileStream(e.FullPath, IO.FileMode.Open,
                        IO.FileAccess.Read, IO.FileShare.None)
                    fs.Close()
                Catch ex As IO.IOException
                    Threading.Thread.Sleep(100)
                    Continue Do
                End Try
                Exit Do
            Loop
            ' AssignAllowUserToAddRows takes no arguments, so the value it applies is passed through
            ' allowaddrows.
            allowaddrows = True
            ' New rows are allowed only while adddropped runs, then switched off again on the
            ' window thread.
            If Me.DataGridView1.InvokeRequired = True Then
                Me.DataGridView1.Invoke(New MethodInvoker(AddressOf AssignAllowUserToAddRows))
            Else
                DataGridView1.AllowUserToAddRows = allowaddrows
            End If
            adddropped(e.FullPath)
            allowaddrows = False
            If Me.DataGridView1.InvokeRequired = True Then
                Me.DataGridView1.Invoke(New MethodInvoker(AddressOf AssignAllowUserToAddRows))
            Else
                DataGridView1.AllowUserToAddRows = allowaddrows
            End If

            ' The new row is written to the database at once. A failure shows the error but does
            ' not stop the refresh below.
            Try
                Me.Validate()
                Me.Table1BindingSource.EndEdit()
                Me.Table1TableAdapter.Update(Me.MusicDataSet.Tables("table1"))
            Catch ex As Exception
                MsgBox("A problem has occured saving the library!" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Save error...")
            End Try
            If Me.DataGridView1.InvokeRequired = True Then
                Me.DataGridView1.Invoke(New MethodInvoker(AddressOf ResetTable1Bindings))
            Else
                Table1BindingSource.ResetBindings(True)
            End If
            ' The label is set on the window's thread and shows the current row as 1-based. For
            ' example, row index 0 of 12 rows gives "1 of 12"; with no current row it reads "0 of 0".
            Me.Invoke(New MethodInvoker(Sub() ToolStripLabel1.Text = CStr(If(DataGridView1.CurrentCell Is Nothing, 0, DataGridView1.CurrentCell.RowIndex + 1)) & " of " & CStr(Table1BindingSource.Count)))
        End If

    End Sub

    Sub WatchMusicFolder()
        ' A missing or unreachable folder leaves any existing watcher as it is.
        If System.IO.Directory.Exists(My.Settings.mp3path) = False Then
            Exit Sub
        End If
        If Not My.Settings.mp3path = "" Or Not My.Settings.mp3path = Nothing Then
            If My.Settings.watchfolders Then
                ' Disposing the previous watcher keeps a second call from leaving two watchers
                ' that would add each file twice.
                If watchfolder IsNot Nothing Then watchfolder.Dispose()
                watchfolder = New System.IO.FileSystemWatcher()
                Me.watchfolder.Path = My.Settings.mp3path
                Me.watchfolder.IncludeSubdirectories = My.Settings.subfolder
                ' FileName and DirectoryName are enough for Created events. Writes to existing
                ' files raise nothing.
                Me.watchfolder.NotifyFilter = System.IO.NotifyFilters.FileName Or System.IO.NotifyFilters.DirectoryName
                AddHandler Me.watchfolder.Created, AddressOf watchfolder_Created
                Me.watchfolder.EnableRaisingEvents = True
            Else
                ' Watching off only stops events. The Try covers a watcher that was never created.
                Try
                    Me.watchfolder.EnableRaisingEvents = False
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
        End If
    End Sub

End Class
