' Plays the track in the grid's current row through the BASS audio library, and handles
' pause/resume, step-back and the updates that follow a track change. playit builds a chain of
' decode stream, split stream and tempo stream, kept in the shared decoder, split and Stream
' fields. It then adds ten parametric EQ bands and turns back on whichever effects were active.
' DoStuffWhenTrackChanges reads the current row to refresh the status bar, the title, the lyrics
' and biography text, and Form2's karaoke state. Step-back moves the current cell first, then
' calls playit and DoStuffWhenTrackChanges, so both read the new row.
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Flac
Imports Un4seen.Bass.AddOn.Fx
Imports Un4seen.Bass.AddOn.Aac
Imports Un4seen.Bass.AddOn.Sfx
Imports Un4seen.Bass.AddOn.Mix
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Un4seen.Bass.Misc
Imports DGVPrinterHelper
Imports System.Security.Permissions
Imports System.Threading
Imports System.Web
Imports System.Data.OleDb
Imports System.ComponentModel.TypeDescriptor
Imports TagLib
Imports System.Management


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Every lookup here uses DataGridView1.CurrentCell, so the grid's current cell must already
	''' point at the new track before this runs.
	''' </summary>
	Private Sub DoStuffWhenTrackChanges()
		Try
			' The full path is the folder cell joined to the filename cell. An empty grid leaves
			' CurrentCell as Nothing, and the exception that follows is caught below.
			statuspathnfile = DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
			' Each & is doubled so the status label shows it literally instead of treating it as a
			' mnemonic prefix.
			statuspathnfile = statuspathnfile.Replace("&", "&&")
		Catch
			MsgBox("Load some tracks first!", MsgBoxStyle.Information, "Doh!")
			Return
		End Try

		'update sample loop window, if open
		If sample_loop.CanFocus Then
			' Closing and showing again rebuilds the sample loop window for the new row.
			sample_loop.Close()
			sample_loop.Show()
		End If

		'reset the status bar
		ToolStripStatusLabel1.Text = FilterText & "      " & statuspathnfile

		'set up lyrics, biography and set search strings
		If Not IsDBNull(DataGridView1.Item("lyrics", DataGridView1.CurrentCell.RowIndex).Value) Then
			' A DBNull cell leaves savedlyrics (and savedbio below) holding the value it already
			' had.
			savedlyrics = DataGridView1.Item("lyrics", DataGridView1.CurrentCell.RowIndex).Value
		End If
		If Not IsDBNull(DataGridView1.Item("bio", DataGridView1.CurrentCell.RowIndex).Value) Then
			savedbio = DataGridView1.Item("bio", DataGridView1.CurrentCell.RowIndex).Value
		End If
		' Both labels are cleared before any automatic fetch, so stale status text from the
		' previous track is not shown.
		Form2.ToolStripLabel1.Text = ""
		Form2.BioToolStripLabel.Text = ""
		If My.Settings.autolyrics Then
			' The toolbar handler is called directly with empty arguments, and only when Form2 is
			' visible and enabled.
			If Form2.CanFocus Then Form2.ToolStripButton1_Click(Nothing, Nothing)
		End If
		If My.Settings.autobio Then
			If Form2.CanFocus Then Form2.BioToolStripButtonGet_Click(Nothing, Nothing)
		End If

		If minimode = True Then
			' Appending "" turns DBNull or Nothing into a string, so the test means "both artist
			' and title are non-empty"; otherwise the filename becomes the window title.
			If (DataGridView1.Item("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & "" > "" And DataGridView1.Item("TitleDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & "" > "") Then
				Me.Text = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & " - " & DataGridView1.Item("TitleDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
			Else
				Me.Text = DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
			End If
		End If

		' When the Effect window is open, the visualisation plugin is pointed at the current
		' Stream handle.
		If Effect.CanFocus Then BassSfx.BASS_SFX_PluginSetStream(hSFX, Stream)

		' The row's playlist checkbox is cleared only if the stream is actually playing.
		If My.Settings.uncheckwhenplayed = True AndAlso Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PLAYING Then
			DataGridView1.Item("playlist", DataGridView1.CurrentCell.RowIndex).Value = False
		End If

		' None of the karaoke updates happen while Learn mode is checked.
		If Form2.LearnToolStripMenuItem.Checked = False Then
			If Form2.CanFocus Then
				If My.Settings.autoplaykaraoke Then
					' Checked is cleared before the click handler is invoked, so the handler
					' always starts from the unchecked state regardless of what the previous track
					' left.
					Form2.LyricsSelectTimer.Enabled = False
					Form2.KaraokeToolStripMenuItem.Checked = False
					Form2.KaraokeToolStripMenuItem_Click(Nothing, Nothing)
				Else
					If Form2.KaraokeToolStripMenuItem.Checked Then
						Form2.LyricsSelectTimer.Enabled = False
						Form2.KaraokeToolStripMenuItem.Checked = False
						Form2.KaraokeToolStripMenuItem_Click(Nothing, Nothing)
					End If
				End If
				If Form2.AutoScrollToolStripMenuItem.Checked Then
					Form2.AutoScrollToolStripMenuItem.Checked = False
					Form2.AutoScrollToolStripMenuItem_Click(Nothing, Nothing)
					' The auto-scroll item gets the same reset-then-click treatment, followed by
					' an explicit scroll.
					Form2.domyscroll()
				End If

				If Form2.FullScreenToolStripMenuItem.Checked Then
					Form2.RichTextBox1.SelectAll()
					Form2.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
					Form2.RichTextBox1.DeselectAll()
				End If

				If Form2.KaraokeToolStripMenuItem.Checked Then
					If Form2.RichTextBox1.Text.Length > 0 Then
						Form2.resynclyrics()
						Form2.RichTextBox1.Focus()
						' The play button's text doubles as the play state: "Stop" is shown while
						' a track is loaded and not paused.
						If ToolStripButton3.Text = "Stop" Then
							Form2.Label16.Text = "Lyrics Karaoke - Enabled"
							If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PLAYING Then
								Form2.RichTextBox1.ReadOnly = True
								Form2.LyricsSelectTimer.Enabled = True
							End If
							Form2.firsttime = True
							Form2.RichTextBox1.Select(0, 0)
						End If
					End If
				End If
			Else
				' When Form2 can't take focus, the lyrics box is made editable and the lyric timer
				' is stopped.
				Form2.RichTextBox1.ReadOnly = False
				Form2.LyricsSelectTimer.Enabled = False
			End If
		End If
	End Sub

	''' <summary>
	''' Goes back one track, or restarts the current one when the rewind setting is on and it is
	''' playing.
	''' </summary>
	Public Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'go back one track
		If RecordingStatus = "RECORDING" Then Exit Sub
		If DataGridView1.Rows.Count = 0 Then Exit Sub

		' A paused stream is torn down completely first, so every later state check in this method
		' sees it as stopped.
		If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PAUSED Then
			If Form2.KaraokeToolStripMenuItem.Checked Then
				Form2.RichTextBox1.ReadOnly = False
				Form2.LyricsSelectTimer.Enabled = False
			End If

			If RecordingStatus = "RECORDING" Then Exit Sub
			If My.Settings.fade Then
				If My.Settings.fadetime > 0 Then
					ContextMenuStrip1.Close()
					Application.DoEvents()
					tTip.Show("Fading out & stopping...", Me, New Point(ToolStripButton3.Bounds.Location.X + 25, ToolStripButton3.Bounds.Location.Y + 60), 2000)
					' Volume slides to 0 over fadetime seconds, and the UI thread then sleeps for
					' the same time, so the stop below happens after the fade; for example,
					' fadetime 3 gives 3000 ms.
					Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, My.Settings.fadetime * 1000)
					Thread.Sleep(My.Settings.fadetime * 1000)
				End If
			End If

			Bass.BASS_ChannelStop(samplechannel)
			sample_loop.Button3.BackColor = Color.White
			loopOn = False

			ToolStripButton3.Image = My.Resources.mp_play
			Bass.BASS_ChannelStop(Stream)
			' All three handles of the playback chain are freed.
			Bass.BASS_StreamFree(Stream)
			Bass.BASS_StreamFree(decoder)
			Bass.BASS_StreamFree(split)
			' Zeroing Stream makes BASS_ChannelIsActive report stopped, so a previously paused
			' track only moves the selection below and does not start playing.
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
			mytooltiptextpause = "Pause/Resume (shortcut a)"
		End If
		' In "Play Checked" mode, moving backward is handed to PlayCheckedRev.
		If ToolStripComboBox1.SelectedItem = "Play Checked" Then
			PlayCheckedRev()
		Else
			If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PLAYING AndAlso My.Settings.rewind = True Then
				' Rewind seeks the current stream to byte 0 instead of changing rows.
				Bass.BASS_ChannelSetPosition(Stream, 0, BASSMode.BASS_POS_BYTES)
				If Form2.AutoScrollToolStripMenuItem.Checked Then
					Form2.ScrollTimer.Interval = myscrollintervaltime
					Form2.domyscroll()
				End If
				If Form2.CanFocus Then
					If Form2.KaraokeToolStripMenuItem.Checked Then
						Form2.endreached = False
						Form2.RichTextBox1.ReadOnly = True
						Form2.LyricsSelectTimer.Enabled = True
						Form2.resynclyrics()
						Form2.calcscrollposition()
						Form2.RichTextBox1.Select(0, 0)
						Form2.RichTextBox1.Focus()
					End If
					Exit Sub
				End If
			Else
				' Position + 1 > 1 means the binding position is above 0. For example, at position
				' 3 the row above is selected, while at position 0 the selection wraps to the last
				' row (Rows.Count - 1).
				If Table1BindingSource.Position + 1 > 1 Then
					DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex - 1)
				Else
					DataGridView1.CurrentCell = DataGridView1.Item("ArtistDataGridViewTextBoxColumn", DataGridView1.Rows.Count - 1)
				End If

				' A new track starts only if the old one was still playing; otherwise just the
				' selection and the dependent windows change.
				If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PLAYING Then
					playit("ToolStripButton4")
				End If
				DoStuffWhenTrackChanges()
			End If
		End If
	End Sub

	Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' The Find window cannot be toggled while a recording is running or paused.
		If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
		If Find.CanFocus Then
			Find.Close()
		Else
			Find.Show()
		End If
	End Sub

	''' <summary>
	''' Toggles pause and resume. A stopped stream is ignored.
	''' </summary>
	Public Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_STOPPED Then Exit Sub
		If RecordingStatus = "RECORDING" Then Exit Sub

		If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PAUSED Then
			' playit sees the paused state and resumes in place without reloading the file.
			playit("ToolStripButton6_Click")
			mytooltiptextpause = "Pause (shortcut a)"
		Else
			ToolStripButton3.Image = My.Resources.mp_play
			Bass.BASS_ChannelPause(Stream)
			mytooltiptext = "Resume (shortcut a)"
			ToolStripButton3.Text = "Resume"
			mytooltiptextpause = "Resume (shortcut a)"
			' Pausing also stops the sample loop channel and resets its button and flag.
			Bass.BASS_ChannelStop(samplechannel)
			sample_loop.Button3.BackColor = Color.White
			loopOn = False
		End If
	End Sub

	Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
		' The DClickAction setting selects one of three actions; any other value does nothing.
		If My.Settings("DClickAction") = "Play Track" Then playit("DataGridView1")
		If My.Settings("DClickAction") = "Edit TAG" Then ToolStripButton8_Click(Nothing, Nothing)
		If My.Settings("DClickAction") = "Open Lyrics" Then
			' Form2 is hosted as a child control filling the right-hand panel, so it must first
			' stop being a top-level window.
			SplitContainer1.Panel2.Controls.Clear()
			Form2.TopLevel = False
			Form2.Parent = SplitContainer1.Panel2
			Form2.Dock = DockStyle.Fill
			Form2.Show()
		End If
	End Sub

	''' <summary>
	''' sendertxt names the caller and is used only to choose the fade tooltip text.
	''' </summary>
	Public Sub playit(ByVal sendertxt As String)
		Dim length As Long
		Dim i As Integer
		Dim trackpath As String
		Dim extension As String
	If DataGridView1.Rows.Count = 0 Then Exit Sub

	' The default device (-1) is initialised at 44100 Hz on every call. The return value isn't
	' checked, and once BASS is initialised, later calls fail and leave the device unchanged.
	Bass.BASS_Init(-1, 44100, 0, IntPtr.Zero)
	' The slider value is halved and scaled to 0–1; for example, a slider at 100 gives an output
	' volume of 0.5.
	Bass.BASS_SetVolume(CSng((VolumeCtl.Value / 2) / 100))

	'check if paused
	If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PAUSED Then
		ToolStripButton3.Image = My.Resources.mp_stop
		ToolStripButton3.Text = "Stop"
		mytooltiptext = "Stop"
		Bass.BASS_ChannelPlay(Stream, False)
		MyProgressBar.Top = ProgressTopMargin
		VolumeCtl.Top = VolTopMargin
		Exit Sub
	End If


	If My.Settings.fade Then
		If My.Settings.fadetime > 0 Then
			' The fade runs only when switching away from a playing track, and it blocks the UI
			' thread for fadetime seconds.
			If Bass.BASS_ChannelIsActive(Stream) = BASSActive.BASS_ACTIVE_PLAYING Then
				ContextMenuStrip1.Close()
				Application.DoEvents()
				If sendertxt = "ToolStripButton2" Then  'next
					tTip.Show("Fading out to next track...", Me, New Point(ToolStripButton2.Bounds.Location.X + 25, ToolStripButton2.Bounds.Location.Y + 60), 2000)
				End If
				If sendertxt = "ToolStripButton4" Then  'prev
					tTip.Show("Fading out to previous track...", Me, New Point(ToolStripButton4.Bounds.Location.X + 25, ToolStripButton4.Bounds.Location.Y + 60), 2000)
				End If
				Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, My.Settings.fadetime * 1000)
				MyProgressBar.Top = ProgressTopMargin
				VolumeCtl.Top = VolTopMargin
				Thread.Sleep(My.Settings.fadetime * 1000)
			End If
		End If
	End If

	'start new track
	Bass.BASS_StreamFree(Stream) 'stop playing this stream
	Bass.BASS_StreamFree(split)
	Bass.BASS_StreamFree(decoder)
	Dim mixVersion As String = BassMix.BASS_Mixer_GetVersion()
	' The split stream buffers up to 10000 ms and the playback buffer is 500 ms.
	Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_SPLIT_BUFFER, 10000)
	Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_BUFFER, 500)
	trackpath = DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
	' Only ".m4a" and ".mp3" extensions open a decoder below. An empty extension is rejected with
	' a message.
	extension = LCase(IO.Path.GetExtension(trackpath))
	If extension = "" Then
		ToolStripButton3.Image = My.Resources.mp_play
		ToolStripButton3.Text = "Play"
		mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
		MsgBox("Invalid filename." & vbCrLf & "Unable to Play " & DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value, MsgBoxStyle.Information, "Cannot load MP3...")
		Exit Sub
	End If
	' Rows marked "Variable" bitrate are prescanned so that length and seeking are exact across
	' the whole file.
	If DataGridView1.Item("vbr", DataGridView1.CurrentCell.RowIndex).Value = "Variable" Then
		If extension = ".m4a" Then decoder = BassAac.BASS_MP4_StreamCreateFile(trackpath, 0, 0, BASSFlag.BASS_STREAM_DECODE Or BASSFlag.BASS_STREAM_PRESCAN)
		If extension = ".mp3" Then decoder = Bass.BASS_StreamCreateFile(trackpath, 0, 0, BASSFlag.BASS_STREAM_DECODE Or BASSFlag.BASS_STREAM_PRESCAN)
	Else
		If extension = ".m4a" Then decoder = BassAac.BASS_MP4_StreamCreateFile(trackpath, 0, 0, BASSFlag.BASS_STREAM_DECODE)
		If extension = ".mp3" Then decoder = Bass.BASS_StreamCreateFile(trackpath, 0, 0, BASSFlag.BASS_STREAM_DECODE)
	End If

	' The chain runs decoder → split (decode only) → tempo stream, and only the tempo stream is
	' played. AUTOFREE frees it when playback ends, and FREESOURCE frees the split source along
	' with it.
	split = BassMix.BASS_Split_StreamCreate(decoder, BASSFlag.BASS_STREAM_DECODE, Nothing)
	Stream = BassFx.BASS_FX_TempoCreate(split, BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_FX_FREESOURCE)

	' Stream is 0 if any link in the chain failed to be created.
	If Stream <> 0 Then
		Bass.BASS_ChannelPlay(Stream, True)
		length = Bass.BASS_ChannelGetLength(Stream, BASSMode.BASS_POS_BYTES) ' get the length
		' A length of -1 means BASS could not measure the stream, so everything is released and
		' reset to the stopped state.
		If length = -1 Then 'error attempting to get length
			Bass.BASS_ChannelStop(Stream) ' stop playing
			Bass.BASS_StreamFree(Stream) 'stop playing this stream
			Bass.BASS_StreamFree(decoder)
			Bass.BASS_StreamFree(split)
			Stream = 0
			MyProgressBar.Value = MyProgressBar.Minimum
			ToolTip1.SetToolTip(MyProgressBar, "")
			TrackPlaying = ""
			playingBPM = 0
			ToolStripButton3.Text = "Play"
			ToolStripButton3.Image = My.Resources.mp_play
			mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
			ToolStripStatusLabel2.Text = ""
			MsgBox("Error " & CStr(Bass.BASS_ErrorGetCode()) & vbCrLf & "Unable to Play " & DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & vbCrLf & vbCrLf & "Music file corrupt.", MsgBoxStyle.Information, "Cannot load track...")
			Exit Sub
		End If
		' The progress bar works in bytes: its maximum is the total length and its minimum is the
		' position just after play started.
		MyProgressBar.Maximum = Bass.BASS_ChannelGetLength(Stream, BASSMode.BASS_POS_BYTES)
		MyProgressBar.Minimum = Bass.BASS_ChannelGetPosition(Stream, BASSMode.BASS_POS_BYTES)

		ToolStripButton3.Image = My.Resources.mp_stop
		ToolStripButton3.Text = "Stop"
		mytooltiptext = "Stop"

		' The current time is written into the row's last-played cell.
		DataGridView1.Item("lastplayedDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value = Now
		MyProgressBar.Top = ProgressTopMargin
		VolumeCtl.Top = VolTopMargin
		' Timer1 runs only while a track is loaded; the stop paths disable it.
		Timer1.Enabled = True
		TrackPlaying = DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value
		Try
			' An empty or non-numeric bpm cell fails conversion and falls back to 0.
			playingBPM = DataGridView1.Item("bpm", DataGridView1.CurrentCell.RowIndex).Value
		Catch
			playingBPM = 0
		End Try

		' With no stored BPM and autoBPM on, the sample loop form is asked to measure it.
		If (playingBPM = 0) AndAlso My.Settings.autoBPM Then
			sample_loop.Get_BPM("playit")
		End If
		If sample_loop.CanFocus Then
			sample_loop.Get_BPM("sample_loop")
		End If
		tickcnt = 0
	Else 'oops some error occured
		ToolStripButton3.Image = My.Resources.mp_play
		ToolStripButton3.Text = "Play"
		mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
		MsgBox("Error " & CStr(Bass.BASS_ErrorGetCode()) & vbCrLf & "Unable to Play " & DataGridView1.Item("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1.Item("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & vbCrLf & vbCrLf & "Not a valid MP3 or file does not exisit.", MsgBoxStyle.Information, "Cannot load MP3...")
		Exit Sub
	End If

	'load these up with EQBands array
	For i = 0 To 9 'add some EQ to the track stream
		' Freeing the old stream removed its effects, so ten DX8 parametric EQ effects are
		' attached again and their handles stored in EQHandle.
		EQHandle(i) = Bass.BASS_ChannelSetFX(Stream, BASSFXType.BASS_FX_DX8_PARAMEQ, 0)
	Next

	' Band centre frequencies are in Hz, from 80 to 16000.
	Bands(0).fCenter = 80
	Bands(1).fCenter = 160
	Bands(2).fCenter = 250
	Bands(3).fCenter = 500
	Bands(4).fCenter = 1000
	Bands(5).fCenter = 2000
	Bands(6).fCenter = 4000
	Bands(7).fCenter = 6800
	Bands(8).fCenter = 8000
	Bands(9).fCenter = 16000

	For i = 0 To 9
		' Every band gets the same bandwidth of 18 semitones.
		Bands(i).fBandwidth = 18
	Next

	' Bands must be filled before UpdateEQ and Restore_Trackbars are called.
	UpdateEQ()
	Restore_Trackbars()

	'restore effect panel to last state
	If echoON Then
		' Each effect whose flag is still set has its checkbox ticked again and is re-applied,
		' because effects on the freed stream were lost along with it.
		Sound.CheckBox1.Checked = True
		Sound.doecho()
	End If
	If reverbON Then
		Sound.CheckBox2.Checked = True
		Sound.doreverb()
	End If
	If flangerON Then
		Sound.CheckBox3.Checked = True
		Sound.doflanger()
	End If
	If chorusON Then
		Sound.CheckBox4.Checked = True
		Sound.dochorus()
	End If
	If PhaserON Then
		Sound.CheckBox12.Checked = True
		Sound.dophaser()
	End If
	End Sub
End Class
