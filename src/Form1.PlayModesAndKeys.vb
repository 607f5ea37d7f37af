' Runs the player's transport. It moves the playlist grid's current row to the next track or to
' the next or previous checked track. It starts, stops and resumes BASS playback and turns letter
' keys on the grid into calls to the same toolbar handlers. ToolStripButton3's Text ("Play",
' "Resume" or "Stop") acts as the shared playback state that most methods here test before
' deciding whether to call playit. Timer1_Tick refreshes progress while a track plays. When the
' stream reports stopped, it frees the channels and hands control to the play-mode selected in
' ToolStripComboBox1. Header clicks record SelectedRowID so that ReSelectRow can find the same row
' again after a sort.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Threading
Imports Un4seen.Bass
Imports System
Imports System.IO
Imports System.Management
Imports System.Text
Imports System.Threading.Thread
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the current cell forward to the next checked row, wrapping to the top. Playback
    ''' restarts only when the button reads "Stop". If no row is checked, it releases the streams,
    ''' resets the play state and tells the user.
    ''' </summary>
    Private Sub PlayChecked()
        ' Counts checked rows first so the wrap-around search below can only run when at least one
        ' match exists. Comparing the cell value to True depends on late binding under Option
        ' Strict Off.
        Dim totalchecked As Integer = 0
        For x As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Item("playlist", x).Value = True Then
                totalchecked = totalchecked + 1
            End If
        Next
        ' BASS_Free ends the whole BASS session, not just the three streams.
        If totalchecked = 0 Then
            Bass.BASS_StreamFree(Stream)
            Bass.BASS_StreamFree(decoder)
            Bass.BASS_StreamFree(split)
            Bass.BASS_Free()
            ToolStripButton3.Text = "Play"
            ToolStripButton3.Image = My.Resources.mp_play
            mytooltiptext = "Play Start/Stop/Resume (shortcut s)"

            TrackPlaying = ""
            playingBPM = 0
            MsgBox("Play Mode is set to 'Play Checked' but no tracks are checked.", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        Dim checkedfound As Boolean = False
        ' The search starts one row below the current one. With 10 rows and row 4 current, it
        ' scans rows 5 to 9, then sets z to 0 and scans 0 to 9. If the last row is current, z
        ' equals Rows.Count, the first For does nothing, and the search wraps at once. A lone
        ' checked current row is found again on the second pass.
        Dim z As Integer = DataGridView1.CurrentCell.RowIndex + 1

        Do
            For z = z To DataGridView1.Rows.Count - 1
                If DataGridView1.Item("playlist", z).Value = True Then
                    checkedfound = True
                    Exit For
                End If
            Next
            If checkedfound = True Then Exit Do
            ' When the For runs out without a match, z is left at Rows.Count, so it must be reset
            ' before the next pass.
            z = 0
        Loop
        If checkedfound = True Then
            DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", z)
            ' When the player is stopped or paused, only the selection moves and no playback
            ' starts.
            If ToolStripButton3.Text = "Stop" Then
                playit("playchecked")
            End If
            DoStuffWhenTrackChanges()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of PlayChecked that searches upward for the previous checked row, wrapping from row 0
    ''' to the last row.
    ''' </summary>
    Private Sub PlayCheckedRev()
        Dim totalchecked As Integer = 0
        For x As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Item("playlist", x).Value = True Then
                totalchecked = totalchecked + 1
            End If
        Next
        If totalchecked = 0 Then
            Bass.BASS_StreamFree(Stream)
            Bass.BASS_StreamFree(decoder)
            Bass.BASS_StreamFree(split)
            Bass.BASS_Free()
            ToolStripButton3.Text = "Play"
            ToolStripButton3.Image = My.Resources.mp_play
            mytooltiptext = "Play Start/Stop/Resume (shortcut s)"

            TrackPlaying = ""
            playingBPM = 0
            MsgBox("Play Mode is set to 'Play Checked' but no tracks are checked.", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        Dim checkedfound As Boolean = False
        ' With row 0 current, z starts at -1, the Step -1 loop does nothing, and the search wraps
        ' to the bottom. With 10 rows and row 2 current, it scans rows 1 and 0, then 9 down to 0.
        Dim z As Integer = DataGridView1.CurrentCell.RowIndex - 1

        Do
            For z = z To 0 Step -1
                If DataGridView1.Item("playlist", z).Value = True Then
                    checkedfound = True
                    Exit For
                End If
            Next
            If checkedfound = True Then Exit Do
            z = DataGridView1.Rows.Count - 1
        Loop
        If checkedfound = True Then
            DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", z)
            If ToolStripButton3.Text = "Stop" Then
                playit("playcheckedrev")
            End If
            DoStuffWhenTrackChanges()
        End If
    End Sub

    ''' <summary>
    ''' Each tick while playing updates the progress bar and the time text. When the channel has
    ''' stopped, it frees the channels and applies the play mode. A button reading "Play" means
    ''' nothing is playing, so the timer switches itself off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ToolStripButton3.Text = "Play" Then
            Timer1.Enabled = False
            Try
                MyProgressBar.Value = 0
            Catch
            End Try
        Else
            Try
                ' The bar's Value is set in bytes, so its Maximum must be in bytes too. An
                ' out-of-range value throws, and the empty Catch skips that tick's text update.
                MyProgressBar.Value = Bass.BASS_ChannelGetPosition(stream, BASSMode.BASS_POS_BYTES) 'the progress bar moves
                Dim total = Bass.BASS_ChannelGetLength(stream)
                Dim current = Bass.BASS_ChannelGetPosition(stream)
                Dim ctotalTime As [Double] = Bass.BASS_ChannelBytes2Seconds(stream, total)
                Dim ccurrentTime As [Double] = Bass.BASS_ChannelBytes2Seconds(stream, current)
                Dim sectogo As Double = ctotalTime - ccurrentTime
                ' Type 1 shows remaining time. CType rounds the seconds, so 3725.6 s becomes 3726
                ' s, which is 1 h 2 min 6 s, shown as "Remaining 01:02:06". The hours field
                ' appears only when it is non-zero.
                If trackprogressdislaytype = 1 Then
                    Dim totalTime As New TimeSpan(0, 0, CType(sectogo, int32))
                    If totalTime.Hours > 0 Then
                        DisplayTime = "Remaining " & Format(totalTime.Hours, "##00") & ":" & Format(totalTime.Minutes, "##00") & ":" & Format(totalTime.Seconds, "##00")
                    Else
                        DisplayTime = "Remaining " & Format(totalTime.Minutes, "##00") & ":" & Format(totalTime.Seconds, "##00")
                    End If
                End If
                ' Type 2 shows the percent remaining from the bar. Value 2500 of Maximum 10000
                ' truncates to 25, giving "Remaining 75%".
                If trackprogressdislaytype = 2 Then
                    DisplayTime = "Remaining " & 100 - CInt(Math.Truncate((MyProgressBar.Value / MyProgressBar.Maximum) * 100)) & "%"

                End If
                ' Type 3 is the same layout as type 1 but counts elapsed seconds from the start.
                If trackprogressdislaytype = 3 Then
                    Dim totalTime As New TimeSpan(0, 0, CType(ccurrentTime, Int32))
                    If totalTime.Hours > 0 Then
                        DisplayTime = "Elapsed " & Format(totalTime.Hours, "##00") & ":" & Format(totalTime.Minutes, "##00") & ":" & Format(totalTime.Seconds, "##00")
                    Else
                        DisplayTime = "Elapsed " & Format(totalTime.Minutes, "##00") & ":" & Format(totalTime.Seconds, "##00")
                    End If
                End If
                ' Type 4 shows elapsed percent. With the numbers above, it shows "Elapsed 25%".
                If trackprogressdislaytype = 4 Then
                    DisplayTime = "Elapsed " & CInt(Math.Truncate((MyProgressBar.Value / MyProgressBar.Maximum) * 100)) & "%"
                End If
                ToolStripStatusLabel2.Text = DisplayTime
                ToolTip1.SetToolTip(MyProgressBar, DisplayTime & " > Cue " & DisplayTime2)
            Catch
            End Try
            ' A stopped channel means the end of the track or an external stop. The button text is
            ' not changed before the mode dispatch below, so it still reads "Stop", which lets
            ' PlayChecked or the Next handler start the following track.
            If Bass.BASS_ChannelIsActive(stream) = BASSActive.BASS_ACTIVE_STOPPED Then 'when the track reaches the end or the stop button was pressed the gui gets updated
                Form2.ScrollTimer.Interval = 3000

                MyProgressBar.Value = MyProgressBar.Minimum
                ToolTip1.SetToolTip(MyProgressBar, "")
                ToolStripStatusLabel2.Text = ""
                Bass.BASS_StreamFree(stream)
                Bass.BASS_StreamFree(decoder)
                Bass.BASS_StreamFree(split)
                Timer1.Enabled = False
                Effect.VisualTimer.Enabled = False
                ' The sample loop is shut down only when its window can take focus, meaning it is
                ' shown and enabled.
                If sample_loop.CanFocus Then
                    sample_loop.Timer1.Enabled = False
                    Bass.BASS_ChannelStop(samplechannel)
                    Bass.BASS_StreamFree(samplechannel)
                    sample_loop.Button3.BackColor = Color.White
                    loopOn = False
                End If

                ' While recording, the end of the track stops the recording through Sound's
                ' handler and returns before any play-mode action, so no further track starts.
                If RecordingStatus = "RECORDING" Then
                    Sound.CheckBox5.Checked = False
                    Sound.Button2_Click(Nothing, Nothing)
                    Exit Sub
                End If
                ' The mode checks are separate Ifs, but only one can match the single selected
                ' item.
                If ToolStripComboBox1.SelectedItem = "Play Checked" Then
                    PlayChecked()

                End If
                If ToolStripComboBox1.SelectedItem = "Play Next" Then
                    ToolStripButton2_Click(Nothing, Nothing)
                End If
                ' The text is set to "Play" first so that the click handler takes its start branch
                ' and replays the current row instead of running its stop branch.
                If ToolStripComboBox1.SelectedItem = "Repeat" Then
                    ToolStripButton3.Text = "Play"
                    ToolStripButton3.Image = My.Resources.mp_play
                    ToolStripButton3_Click(Nothing, Nothing)
                End If
                ' In this mode the player stays idle and the play state is cleared.
                If ToolStripComboBox1.SelectedItem = "Play Once" Or ToolStripComboBox1.SelectedItem = "" Then
                    ToolStripButton3.Text = "Play"
                    mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
                    ToolStripButton3.Image = My.Resources.mp_play
                    TrackPlaying = ""
                    playingBPM = 0
                End If
                ' In learn mode, Learn's text is copied into Form2 and saved through Learn's save
                ' handler, then the window is closed and the mode is switched off.
                If Form2.LearnToolStripMenuItem.Checked Then
                    Form2.RichTextBox1.Text = Learn.RichTextBox1.Text
                    Learn.SaveToolStripButton_Click(Nothing, Nothing)
                    Learn.Close()
                    Form2.LearnToolStripMenuItem.Checked = False
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the button's tooltip 25 px right of and 60 px below its top-left corner for 2000 ms.
    ''' mytooltiptext is used so the hint follows the current state. The other hover handlers use
    ''' the same placement.
    ''' </summary>
    Private Sub ToolStripButton3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Point
        p = New Point(ToolStripButton3.Bounds.Location.X + 25, ToolStripButton3.Bounds.Location.Y + 60)
        tTip.Show(mytooltiptext, Me, p, 2000)
    End Sub
    Private Sub ToolStripButton2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Point
        p = New Point(ToolStripButton2.Bounds.Location.X + 25, ToolStripButton2.Bounds.Location.Y + 60)
        tTip.Show("Next (shortcut n)", Me, p, 2000)
    End Sub
    Private Sub ToolStripButton4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Point
        p = New Point(ToolStripButton4.Bounds.Location.X + 25, ToolStripButton4.Bounds.Location.Y + 60)
        tTip.Show("Previous/Rewind (shortcut p)", Me, p, 2000)
    End Sub
    Private Sub ToolStripButton6_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Point
        p = New Point(ToolStripButton6.Bounds.Location.X + 25, ToolStripButton6.Bounds.Location.Y + 60)
        tTip.Show(mytooltiptextpause, Me, p, 2000)
    End Sub


    ''' <summary>
    ''' Dispatches on the button text. "Play" starts the current row and runs the track-change work.
    ''' "Resume" continues playback. "Stop" fades if set, then releases everything and returns the
    ''' UI to the idle "Play" state.
    ''' </summary>
    Public Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ToolStripButton3.Text = "Play" Then
            playit("ToolStripButton3")
            DoStuffWhenTrackChanges()
            ' The BPM window caption changes only if that window is open.
            If trackstartedinbpm Then
                If BPMForm.CanFocus Then BPMForm.Text = "Click or Ctrl Key to the Beat"
            End If

            Exit Sub
        End If
        If ToolStripButton3.Text = "Resume" Then
            playit("ToolStripButton3")
            mytooltiptextpause = "Pause (shortcut a)"
            Exit Sub
        End If

        If ToolStripButton3.Text = "Stop" Then
            ' In karaoke mode, stopping makes the lyrics editable again and halts lyric selection,
            ' unless a recording is running.
            If Form2.KaraokeToolStripMenuItem.Checked AndAlso RecordingStatus <> "RECORDING" Then
                Form2.RichTextBox1.ReadOnly = False
                Form2.LyricsSelectTimer.Enabled = False
            End If

            ' While recording, Stop is ignored completely.
            If RecordingStatus = "RECORDING" Then Exit Sub

            ' The volume slides to 0 over fadetime seconds, and Sleep blocks the UI thread for the
            ' same time so the stop lands after the fade. For example, a fadetime of 3 gives 3000
            ' ms. The menu is closed and DoEvents is called first so the menu disappears and the
            ' tooltip paints before the freeze.
            If My.Settings.fade = True AndAlso My.Settings.fadetime > 0 Then
                ContextMenuStrip1.Close()
                Application.DoEvents()
                tTip.Show("Fading out & stopping...", Me, New Point(ToolStripButton3.Bounds.Location.X + 25, ToolStripButton3.Bounds.Location.Y + 60), 2000)
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, My.Settings.fadetime * 1000)
                Sleep(My.Settings.fadetime * 1000)
            End If
            ' The sample loop is stopped whether or not its window is open.
            Bass.BASS_ChannelStop(samplechannel)
            Bass.BASS_StreamFree(samplechannel)
            sample_loop.Button3.BackColor = Color.White
            loopOn = False
            ToolStripButton3.Image = My.Resources.mp_play
            Bass.BASS_ChannelStop(Stream)
            Bass.BASS_StreamFree(Stream)
            Bass.BASS_StreamFree(decoder)
            Bass.BASS_StreamFree(split)
            ' Setting the handle to 0 leaves no stream loaded for later BASS calls that use
            ' Stream.
            Stream = 0
            Timer1.Enabled = False
            MyProgressBar.Value = MyProgressBar.Minimum
            ToolTip1.SetToolTip(MyProgressBar, "")
            TrackPlaying = ""
            playingBPM = 0
            ToolStripButton3.Text = "Play"
            mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
            ToolStripStatusLabel1.Text = FilterText & "      " & statuspathnfile
            ToolStripStatusLabel2.Text = ""
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' A left click on the column header (RowIndex -1) happens before the sort. It records the Seq
    ''' value of the first selected row so ReSelectRow can find that row afterwards. The Catch
    ''' covers the case where no row is selected.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If e.RowIndex = -1 Then
            If DataGridView1.Rows.Count > 0 Then
                If e.Button = MouseButtons.Left Then
                    Try
                        SelectedRowID = DataGridView1.SelectedRows(0).Cells("SeqDataGridViewTextBoxColumn").Value
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The row is reselected after a sort only when none of the tag or cover windows can take
    ''' focus.
    ''' </summary>
    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TagEdit.CanFocus And Not TagEdit2.CanFocus And Not albumart.CanFocus And Not allcovers.CanFocus Then
            ReSelectRow()
        End If
    End Sub
    ''' <summary>
    ''' Selects the first row whose Seq equals SelectedRowID and makes its artist cell current. If
    ''' no row matches, nothing is selected. The first visible column is saved before the change and
    ''' restored afterwards, because setting CurrentCell can scroll the grid sideways.
    ''' </summary>
    Public Sub ReSelectRow()
        Dim firstColumn As Integer = DataGridView1.FirstDisplayedScrollingColumnIndex
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("SeqDataGridViewTextBoxColumn").Value = SelectedRowID Then
                row.Selected = True
                DataGridView1.CurrentCell = DataGridView1.SelectedRows(0).Cells("ArtistDataGridViewTextBoxColumn")
                Exit For
            End If
        Next
        If firstColumn <> -1 Then
            DataGridView1.FirstDisplayedScrollingColumnIndex = firstColumn
        End If

    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the help file stored in the program's own folder.
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\mp3player.chm", HelpNavigator.Topic, "main.htm")
        End If
        ' Ctrl+F is handled here because in KeyPress it produces a control character, not 'f', so
        ' it never reaches the maximize toggle.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.F
                    Find.Show()
            End Select
        End If
    End Sub

    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Each shortcut tests both the lowercase and uppercase ASCII codes, so the keys work
        ' whether or not Caps Lock is on.
        If Asc(e.KeyChar) = 102 Or Asc(e.KeyChar) = 70 Then 'F toggle maximized window
            If WindowState = FormWindowState.Maximized Then
                WindowState = FormWindowState.Normal
            Else
                WindowState = FormWindowState.Maximized
            End If
        End If
        If Asc(e.KeyChar) = 118 Or Asc(e.KeyChar) = 86 Then
            ToolStripButton22_Click(Nothing, Nothing) 'v
        End If
        If Asc(e.KeyChar) = 101 Or Asc(e.KeyChar) = 69 Then
            ToolStripButton23_Click(Nothing, Nothing) 'E
        End If
        If Asc(e.KeyChar) = 108 Or Asc(e.KeyChar) = 76 Then 'L
            ToolStripButton19_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 109 Or Asc(e.KeyChar) = 77 Then 'M
            ToolStripButton21_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 115 Or Asc(e.KeyChar) = 83 Then 'S
            ToolStripButton3_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 97 Or Asc(e.KeyChar) = 65 Then 'A
            ToolStripButton6_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 110 Or Asc(e.KeyChar) = 78 Then 'N
            ToolStripButton2_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 112 Or Asc(e.KeyChar) = 80 Then 'P
            ToolStripButton4_Click(Nothing, Nothing)
        End If
        ' Volume rises in steps of 5, clamped at 100. For example, 97 becomes 100 rather than 102.
        ' The early Exit Sub only skips checks that cannot match the same key.
        If Asc(e.KeyChar) = 117 Or Asc(e.KeyChar) = 85 Then 'U volume up
            If VolumeCtl.Value + 5 > 100 Then
                VolumeCtl.Value = 100
                Exit Sub
            Else
                VolumeCtl.Value = VolumeCtl.Value + 5
            End If
        End If
        ' Volume falls in steps of 5, clamped at 0. For example, 3 becomes 0.
        If Asc(e.KeyChar) = 100 Or Asc(e.KeyChar) = 68 Then 'D volume down
            If VolumeCtl.Value - 5 < 0 Then
                VolumeCtl.Value = 0
                Exit Sub
            Else
                VolumeCtl.Value = VolumeCtl.Value - 5
            End If
        End If
        If Asc(e.KeyChar) = 111 Or Asc(e.KeyChar) = 79 Then 'effects

            sample_loop.Show()
        End If
        If Asc(e.KeyChar) = 82 Or Asc(e.KeyChar) = 114 Then 'R Reset 
            ToolStripButton10_Click(sender, e)
        End If
        If Asc(e.KeyChar) = 98 Or Asc(e.KeyChar) = 66 Then 'B rate
            ToolStripButton20_Click(sender, e)
        End If
        If Asc(e.KeyChar) = 88 Or Asc(e.KeyChar) = 120 Then 'X check track
            CheckTrackToolStripMenuItem_Click(sender, e)

        End If
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            ' Shows a 1-based position, so row index 0 of 25 shows "1 of 25".
            ToolStripLabel1.Text = e.RowIndex + 1 & " of " & Table1BindingSource.Count
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Advances to the next track and keeps playing only if already playing. It does nothing during
    ''' a recording or on an empty grid.
    ''' </summary>
    Public Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RecordingStatus = "RECORDING" Then Exit Sub
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        ' A paused track gets the same full stop as the Stop button. That leaves the text at
        ' "Play", so the advance below only moves the selection.
        If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PAUSED Then

            If Form2.KaraokeToolStripMenuItem.Checked AndAlso RecordingStatus <> "RECORDING" Then
                Form2.RichTextBox1.ReadOnly = False
                Form2.LyricsSelectTimer.Enabled = False
            End If
            If RecordingStatus = "RECORDING" Then Exit Sub
            If My.Settings.fade = True AndAlso My.Settings.fadetime > 0 Then
                ContextMenuStrip1.Close()
                Application.DoEvents()
                tTip.Show("Fading out & stopping...", Me, New Point(ToolStripButton3.Bounds.Location.X + 25, ToolStripButton3.Bounds.Location.Y + 60), 2000)
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, My.Settings.fadetime * 1000)
                Sleep(My.Settings.fadetime * 1000)
            End If
            Bass.BASS_ChannelStop(samplechannel)
            Bass.BASS_StreamFree(samplechannel)
            sample_loop.Button3.BackColor = Color.White
            loopOn = False
            ToolStripButton3.Image = My.Resources.mp_play
            Bass.BASS_ChannelStop(Stream)
            Bass.BASS_StreamFree(Stream)
            Bass.BASS_StreamFree(decoder)
            Bass.BASS_StreamFree(split)
            Stream = 0
            Timer1.Enabled = False
            MyProgressBar.Value = MyProgressBar.Minimum
            ToolTip1.SetToolTip(MyProgressBar, "")
            TrackPlaying = ""
            playingBPM = 0
            ToolStripButton3.Text = "Play"
            mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
            ToolStripStatusLabel1.Text = FilterText & "      " & statuspathnfile
            ToolStripStatusLabel2.Text = ""
            ' After a stop, the pause tooltip returns to its idle wording.
            mytooltiptextpause = "Pause/Resume (shortcut a)"
        End If

        If ToolStripComboBox1.SelectedItem = "Play Checked" Then
            PlayChecked()
        Else
            ' The binding position decides whether to wrap. With 10 rows and position 9, 10 < 10
            ' is false, so row 0 becomes current.
            If Table1BindingSource.Position + 1 < Table1BindingSource.Count Then
                DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex + 1)
            Else
                DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", 0)
            End If
            ' Playback restarts only when the button still reads "Stop", as it does when this is
            ' called from the end-of-track timer.
            If ToolStripButton3.Text = "Stop" Then
                playit("ToolStripButton2")
            End If
            DoStuffWhenTrackChanges()
        End If

    End Sub

End Class
