Imports Un4seen.Bass

''' <summary>
''' The tests press the transport handlers directly and read the BASS channel held in
''' Module1.Stream. Position reports that channel's byte offset, so progress is checked in bytes.
''' </summary>
Public Class PlaybackTests

    ''' <summary>
    ''' Byte position of the current channel. The tests use it to show that playback moved, held
    ''' still or started again.
    ''' </summary>
    Private Shared Function Position() As Long
        Return Bass.BASS_ChannelGetPosition(Global.mp3player.Module1.Stream, BASSMode.BASS_POS_BYTES)
    End Function

    <Fact>
    Public Sub PlayPauseResumeAndStop()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.Equal(BASSActive.BASS_ACTIVE_PLAYING, Bass.BASS_ChannelIsActive(Global.mp3player.Module1.Stream))
                   ' The length is checked as a byte band between 2 and 2.2 times 176400, not as
                   ' one exact value.
                   Assert.InRange(Bass.BASS_ChannelGetLength(Global.mp3player.Module1.Stream), 2 * 176400, 2.2 * 176400)
                   ' Playing stamps the lastplayed cell, which must then hold a DateTime.
                   Assert.IsType(Of DateTime)(main.DataGridView1.Item("lastplayedDataGridViewTextBoxColumn", 0).Value)
                   Ui.Wait(300)
                   Assert.True(Position() > 0)

                   ' The first press of ToolStripButton6 pauses and the play button reads Resume.
                   ' The second press resumes playback.
                   main.ToolStripButton6_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("Resume", main.ToolStripButton3.Text)
                   Dim paused As Long = Position()
                   Ui.Wait(200)
                   ' Equal positions 200 apart show that the channel is really held, not just
                   ' relabelled.
                   Assert.Equal(paused, Position())
                   main.ToolStripButton6_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.Equal(BASSActive.BASS_ACTIVE_PLAYING, Bass.BASS_ChannelIsActive(Global.mp3player.Module1.Stream))

                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("Play", main.ToolStripButton3.Text)
                   ' After Stop the button reads Play again and Module1.Stream is back to 0.
                   Assert.Equal(0, Global.mp3player.Module1.Stream)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayNextModeStartsTheNextTrackAtTheEnd()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   main.ToolStripComboBox1.SelectedItem = "Play Next"
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   ' The wait lets the track reach its end. Play Next must then move the current
                   ' cell to row 1 and keep playing b.mp3.
                   Ui.Wait(2800)
                   Assert.Equal(1, main.DataGridView1.CurrentCell.RowIndex)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.EndsWith("b.mp3", Global.mp3player.Module1.TrackPlaying)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayOnceModeStopsAtTheEndAndRepeatPlaysTheTrackAgain()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                   main.ToolStripComboBox1.SelectedItem = "Play Once"
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Ui.Wait(2800)
                   ' Play Once must stay on row 0 with the button back to Play.
                   Assert.Equal(0, main.DataGridView1.CurrentCell.RowIndex)
                   Assert.Equal("Play", main.ToolStripButton3.Text)
                   ' Repeat must restart row 0, so after a second wait the position is back within
                   ' the first 176400 bytes.
                   main.ToolStripComboBox1.SelectedItem = "Repeat"
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Ui.Wait(2800)
                   Assert.Equal(0, main.DataGridView1.CurrentCell.RowIndex)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Assert.InRange(Position(), 1, 176400)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayCheckedModeGoesOnToTheNextCheckedTrack()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   ' Only row 2 is checked, so Play Checked must go from row 0 straight to row 2
                   ' and skip row 1.
                   main.DataGridView1.Item("playlist", 2).Value = True
                   main.ToolStripComboBox1.SelectedItem = "Play Checked"
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Ui.Wait(2800)
                   Assert.Equal(2, main.DataGridView1.CurrentCell.RowIndex)
                   Assert.EndsWith("c.mp3", Global.mp3player.Module1.TrackPlaying)
               End Sub)
    End Sub

    <Fact>
    Public Sub NextAndPreviousMoveThroughTheLibrary()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   main.ToolStripButton2_Click(Nothing, EventArgs.Empty)
                   Assert.Equal(1, main.DataGridView1.CurrentCell.RowIndex)
                   Assert.EndsWith("b.mp3", Global.mp3player.Module1.TrackPlaying)
                   ' Previous returns from row 1 to a.mp3 while playback continues.
                   main.ToolStripButton4_Click(Nothing, EventArgs.Empty)
                   Assert.EndsWith("a.mp3", Global.mp3player.Module1.TrackPlaying)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreviousWithRewindOnStartsThePlayingTrackAgain()
        Global.mp3player.My.Settings.rewind = True
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3")
                       main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                       Ui.Wait(500)
                       main.ToolStripButton4_Click(Nothing, EventArgs.Empty)
                       Assert.EndsWith("a.mp3", Global.mp3player.Module1.TrackPlaying)
                       ' With rewind on, Previous after some playing restarts the same track, so
                       ' the position must be near the start (at most 0.2 × 176400).
                       Assert.InRange(Position(), 0, 176400 * 0.2)
                   End Sub)
        Finally
            Global.mp3player.My.Settings.rewind = False
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickDoesTheChosenAction()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   ' The double-click handler is called with the cell at column 0, row 0.
                   ' DClickAction decides whether it plays the track or opens lyrics, and it is
                   ' put back to "Play Track" before the assert so that a failure does not leave
                   ' it changed.
                   Dim cell As New DataGridViewCellEventArgs(0, 0)
                   Ui.CallPrivate(main, "DataGridView1_CellContentDoubleClick", main.DataGridView1, cell)
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
                   Global.mp3player.My.Settings.DClickAction = "Open Lyrics"
                   Ui.CallPrivate(main, "DataGridView1_CellContentDoubleClick", main.DataGridView1, cell)
                   Global.mp3player.My.Settings.DClickAction = "Play Track"
                   Assert.True(main.SplitContainer1.Panel2.Controls.Contains(Global.mp3player.My.Forms.Form2))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayedTrackIsUncheckedWhenThatOptionIsOn()
        Global.mp3player.My.Settings.uncheckwhenplayed = True
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       main.DataGridView1.Item("playlist", 0).Value = True
                       main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                       ' With uncheckwhenplayed on, starting a checked track must clear its
                       ' playlist box.
                       Assert.False(CBool(main.DataGridView1.Item("playlist", 0).Value))
                   End Sub)
        Finally
            Global.mp3player.My.Settings.uncheckwhenplayed = False
        End Try
    End Sub

    <Fact>
    Public Sub SeekMovesThePositionAndVolumeSetsTheDevice()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Dim bar As ProgressBar = Global.mp3player.Module1.MyProgressBar
                   ' The display type is set before the hover, and the tooltip is read after a
                   ' wait. Hovering at half the bar's width must give text ending in " > Cue
                   ' 00:01".
                   Global.mp3player.Module1.trackprogressdislaytype = 1
                   main.MyProgressBar_mousemove(bar, New MouseEventArgs(MouseButtons.None, 0, bar.Width \ 2, 1, 0))
                   Ui.Wait(600)
                   Assert.EndsWith(" > Cue 00:01", main.ToolTip1.GetToolTip(bar))
                   ' A left click at half the width must seek to between 0.9 and 1.2 times 176400
                   ' bytes.
                   main.MyProgressBar_mousedown(bar, New MouseEventArgs(MouseButtons.Left, 1, bar.Width \ 2, 1, 0))
                   Assert.InRange(Position(), 176400 * 0.9, 176400 * 1.2)
                   Global.mp3player.Module1.VolumeCtl.Value = 60
                   ' A control value of 60 must become a BASS device volume of 0.3, compared to
                   ' three decimal places.
                   Assert.Equal(0.3F, Bass.BASS_GetVolume(), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingFileTakesTheUnableToPlayPath()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3")
                   IO.File.Delete(main.DataGridView1.Item("filepath", 0).Value & "a.mp3")
                   ' Dialogs is cleared after the file is deleted, so only messages from this Play
                   ' are searched. The button must remain Play.
                   Ui.Dialogs.Clear()
                   main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                   Assert.Contains(Ui.Dialogs, Function(d) d.Contains("Unable to Play") AndAlso d.Contains("does not exisit"))
                   Assert.Equal("Play", main.ToolStripButton3.Text)
               End Sub)
    End Sub
End Class
