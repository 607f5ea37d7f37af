' Records the sound card input to an MP3 file, runs a ten-band equaliser and turns echo, reverb,
' flanger, chorus and phaser effects on and off for the player's Stream channel. Recording goes
' from BASS_RecordStart into a BassEnc encoder that pipes the audio to lame.exe; Button3 starts
' and stops it, Button2 pauses and resumes it, and the buttons' own Text values hold that state.
' Optional fades slide the volume of Stream while the recording runs, and the shared cnt counter
' drives the progress bar, through Timer1 for fade-ins and blocking loops for fade-outs.
' Label15.Text also acts as state, because Timer1_Tick and FlashTimer_Tick both branch on it.
' Equaliser gains go to My.Settings keys g2 to g11 and are applied through Form1.UpdateEQ.
Imports Un4seen.Bass
Imports Un4seen.Bass.Misc
Imports Un4seen.Bass.AddOn.Enc
Imports Un4seen.Bass.AddOn.Tags
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.Devices
Imports System.IO
Imports Microsoft.VisualBasic
Imports System
Imports System.Threading
Imports System.Reflection
Imports System.ComponentModel
Imports System.Drawing

Partial Public Class Sound
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the handle returned by BASS_RecordStart; the encoder start, stop and pause calls in
    ''' Button3_Click and Button2_Click all act on it.
    ''' </summary>
    Public chan2 As Un4seen.Bass.AddOn.Enc.BASSEncode
    ''' <summary>
    ''' Kept in a field so that the delegate handed to native BASS code stays referenced for as long
    ''' as the recording runs; if it were a local, the garbage collector could collect it while BASS
    ''' still calls it.
    ''' </summary>
    Public _myRecProc As Un4seen.Bass.RECORDPROC
    ''' <summary>
    ''' Title tag passed to lame, built from the time at which recording starts.
    ''' </summary>
    Public rectitle As String
    ''' <summary>
    ''' Full path of the MP3 that lame writes; after stopping, the file is added to the library only
    ''' if it exists at this path.
    ''' </summary>
    Public recordfileandpath As String
    Public Command_Line As String
    ''' <summary>
    ''' Milliseconds of fade elapsed, counted in steps of 100; reset to 0 before each fade and
    ''' shared by the fade-out loops and Timer1_Tick.
    ''' </summary>
    Public cnt As Integer
    ''' <summary>
    ''' Colour phase of the flashing "Recording" label; FlashTimer_Tick flips it on each tick.
    ''' </summary>
    Public flashON As Boolean
    Public Onloading As Boolean

    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents tempo_trackbar As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents FlashTimer As System.Windows.Forms.Timer
    Friend WithEvents EQ10 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ9 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ8 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ7 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ6 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ5 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ4 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ3 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ2 As System.Windows.Forms.TrackBar
    Friend WithEvents EQ1 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents phasereffectcombo As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Collects every control on the form depth-first, each parent before its children; a panel
    ''' holding two buttons adds the panel and then both buttons.
    ''' </summary>
    Private Function EnumerateAllControlsOnAForm(ByVal oForm As Form) As Microsoft.VisualBasic.Collection
        Dim oCollection As New Microsoft.VisualBasic.Collection
        For Each oControl In oForm.Controls
            oCollection.Add(oControl)

            '**** Once you have a reference to a control, 
            '**** you can test for container controls like so
            If oControl.Controls.Count > 0 Then
                ' The same collection is passed down, so the nested controls end up in one flat
                ' list.
                EnumerateAllControlsInAContainerControl(oControl, oCollection)
            End If
        Next

        Return oCollection
    End Function
    ''' <summary>
    ''' Adds each child of the container and recurses into any child that has children of its own,
    ''' so there is no depth limit.
    ''' </summary>
    Private Sub EnumerateAllControlsInAContainerControl(ByVal oContainer As Control, ByRef oCollection As Microsoft.VisualBasic.Collection)
        Dim oControl As Control

        '**** Enumerate all controls in the container
        For Each oControl In oContainer.Controls
            oCollection.Add(oControl)

            '**** Once you have a reference to a control, 
            '**** you can test for container controls like so too
            If oControl.Controls.Count > 0 Then
                EnumerateAllControlsInAContainerControl(oControl, oCollection)
            End If
        Next
    End Sub
    Private Sub Sound_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ' The help file is looked up beside the executable, and the topic opens at its record
            ' anchor.
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\mp3player.chm", HelpNavigator.Topic, "main.htm#record")
        End If
    End Sub
    ''' <summary>
    ''' Single-key shortcuts are forwarded to Form1's toolbar handlers with Nothing arguments. The
    ''' character codes are compared exactly, so only lowercase keys match, and Shift+V does
    ''' nothing.
    ''' </summary>
    Private Sub Sound_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)

        If Asc(e.KeyChar) = 118 Then 'v
            Form1.ToolStripButton22_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 101 Then 'e
            Form1.ToolStripButton19_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 109 Then 'm
            Form1.ToolStripButton21_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 115 Then 's
            Form1.ToolStripButton3_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 97 Then 'a
            Form1.ToolStripButton6_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 110 Then 'n
            Form1.ToolStripButton2_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 112 Then 'p
            Form1.ToolStripButton4_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 117 Then 'u
            ' Caps the volume at 100: from 97, a press of u gives 100 rather than 102.
            If VolumeCtl.Value + 5 > 100 Then
                VolumeCtl.Value = 100
            Else
                VolumeCtl.Value = VolumeCtl.Value + 5
            End If
        End If
        If Asc(e.KeyChar) = 100 Then 'd
            ' Floors the volume at 0: from 3, a press of d gives 0 rather than -2.
            If VolumeCtl.Value - 5 < 0 Then
                VolumeCtl.Value = 0
            Else
                VolumeCtl.Value = VolumeCtl.Value - 5
            End If
        End If

    End Sub
    Private Sub Sound_Load(sender As System.Object, e As System.EventArgs)

        ' KeyPreview lets the form's key handlers see keystrokes before the focused control takes
        ' them, so the shortcuts work whichever control has focus.
        KeyPreview = True
        ' Marks that the form is loading.
        Onloading = True
        'Update start-up effects
        If echoON = True Then CheckBox1.Checked = True
        ' The effect boxes are ticked to match the effect flags that are already set, so the panel
        ' opens showing the effects in use.
        If reverbON = True Then CheckBox2.Checked = True
        If flangerON = True Then CheckBox3.Checked = True
        If chorusON = True Then CheckBox4.Checked = True
        If PhaserON = True Then CheckBox12.Checked = True

        'Update the restore trackbars information
        Restore_Trackbars()

        'Which phaser effect to select
        phasereffectcombo.SelectedItem = PhaserEffectSelected

        'Populate the equaliser trackbars
        Try
            ' EQ1 to EQ10 map to settings g2 to g11, one position apart. If any read fails, for
            ' example a missing key or a value outside the track bar's range, the Catch block sets
            ' all ten bands to 0 and turns the equaliser off. Track bars filled before the failing
            ' read keep the values they loaded.
            EQ1.Value = My.Settings.Item("g2")
            EQ2.Value = My.Settings.Item("g3")
            EQ3.Value = My.Settings.Item("g4")
            EQ4.Value = My.Settings.Item("g5")
            EQ5.Value = My.Settings.Item("g6")
            EQ6.Value = My.Settings.Item("g7")
            EQ7.Value = My.Settings.Item("g8")
            EQ8.Value = My.Settings.Item("g9")
            EQ9.Value = My.Settings.Item("g10")
            EQ10.Value = My.Settings.Item("g11")
        Catch
            My.Settings.Item("g2") = 0
            My.Settings.Item("g3") = 0
            My.Settings.Item("g4") = 0
            My.Settings.Item("g5") = 0
            My.Settings.Item("g6") = 0
            My.Settings.Item("g7") = 0
            My.Settings.Item("g8") = 0
            My.Settings.Item("g9") = 0
            My.Settings.Item("g10") = 0
            My.Settings.Item("g11") = 0
            My.Settings.Item("EqualizerOn") = False
            CheckBox11.Checked = False
            ' Saved at once, so the reset holds on the next start-up too.
            My.Settings.Save()
        End Try

        'Is the equaliser on?
        If My.Settings.EqualizerOn = True Then ' On
            CheckBox11.Checked = True
        End If
        If My.Settings.EqualizerOn = False Then ' Off
            CheckBox11.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Applies the tempo attribute to Stream as the percentage shown in the tooltip. Play with
    ''' restart False continues from the current position and does not start the track over.
    ''' </summary>
    Private Sub tempo_trackbar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Bass.BASS_ChannelSetAttribute(Stream, BASSAttribute.BASS_ATTRIB_TEMPO, tempo_trackbar.Value)
        Bass.BASS_ChannelPlay(Stream, False)
        ToolTip1.SetToolTip(tempo_trackbar, "Tempo " & tempo_trackbar.Value & "%")
    End Sub
    Public Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        ' With CheckBox8 unticked, recording needs a loaded Stream; with it ticked, recording may
        ' start with no stream, and the record beep also plays.
        If CheckBox8.Checked = False Then ' Dont care if turned off
            If Stream = 0 Then Exit Sub
        End If

        ' Checked before anything starts, because the encoder command below runs lame.exe.
        If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\lame.exe") Then
            MsgBox("Ensure the MP3 encoder (lame.exe) exisits in the install folder.", MsgBoxStyle.Exclamation, "Missing MP3 encoder...")
            Exit Sub
        End If

        ' The button caption is the record state: "Record" means idle, and "Stop" means a
        ' recording is running or paused.
        If Button3.Text = "Record" Then ' Start Record
            Bass.BASS_RecordInit(-1)
            FlashTimer.Enabled = True

            'Play the record beep if turned on
            If CheckBox8.Checked = True Then Form1.playit("Button3")

            ' Fade-in: the bar's maximum is the fade length in milliseconds, so 3 seconds on
            ' TrackBar2 gives 3000, and Timer1_Tick adds 100 to cnt on each tick until it gets
            ' there. The buttons stay hidden until Timer1_Tick brings them back.
            If CheckBox9.Checked = True Then
                'Fade in before recording
                cnt = 0
                ProgressBar1.Maximum = TrackBar2.Value * 1000
                ProgressBar1.Visible = True
                Label15.Text = "Recording, Fading In..."
                Button3.Enabled = False
                Button2.Enabled = False
                Button3.Visible = False
                Button2.Visible = False
                Timer1.Enabled = True
                ' Lets the label, bar and hidden buttons repaint before the volume slide and the
                ' sleep.
                Application.DoEvents()
                Bass.BASS_ChannelSetAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0)
                ' BASS slides the volume in the background, so recording below starts while Stream
                ' is still fading up from 0 to 1.
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 1, TrackBar2.Value * 1000)
                System.Threading.Thread.Sleep(200)
            Else
                Label15.Text = "Recording"
            End If

            Bass.BASS_RecordInit(-1)
            ' Turns on input -1 and then the input index stored in the recordchannel setting.
            Bass.BASS_RecordSetInput(-1, BASSInput.BASS_INPUT_ON, 1)
            _myRecProc = New Un4seen.Bass.RECORDPROC(AddressOf MyRecording)
            ' Records at 44100 Hz in stereo. MyRecording returns True on each call, which keeps
            ' the recording going.
            chan2 = Bass.BASS_RecordStart(44100, 2, BASSFlag.BASS_DEFAULT, _myRecProc, IntPtr.Zero)
            Bass.BASS_RecordSetInput(My.Settings.recordchannel, BASSInput.BASS_INPUT_ON, 1)

            RecordingStatus = "RECORDING"
            rectitle = "Recorded " & Format(Now, "HH:mm:ss dd/MM/yyyy")

            'Set the recording title
            recordfileandpath = My.Settings.mp3path & IO.Path.DirectorySeparatorChar & "MP3LibraryPlayerRecording" & Format(Now, "-dd-MM-yy-HH-mm-ss") & ".mp3"

            ' The lone "-" makes lame read its audio from standard input, which BassEnc feeds from
            ' the recording channel. The doubled quotes produce literal quotes, so a title or path
            ' that contains spaces stays a single argument. The tags set are title, artist, year
            ' and comment.
            Command_Line = ("lame --ignore-tag-errors --tt """ & rectitle & """ --ta ""MP3 Library Player"" --ty """ & Format(Now, "yyyy") & """ --tc ""Recorded on MP3 Library Player"" --preset standard - """ & recordfileandpath & """")

            BassEnc.BASS_Encode_Start(chan2, Command_Line, 0, Nothing, IntPtr.Zero)
            ' Changing the caption to "Stop" is what lets Button2_Click pause the recording and
            ' makes the next click here stop it.
            Button3.Text = "Stop"
        Else
            ' Stop Recording here

            FlashTimer.Enabled = False
            Label15.ForeColor = Color.Orange

            'Fade out 
            If CheckBox10.Checked = True Then
                Label15.Text = "Recording Fading Out..."
                Button3.Enabled = False
                Button2.Enabled = False
                Button3.Visible = False
                Button2.Visible = False
                Application.DoEvents()
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, TrackBar2.Value * 1000)

                'Progress bar
                cnt = 0
                ProgressBar1.Maximum = TrackBar2.Value * 1000
                ProgressBar1.Visible = True
                While cnt < TrackBar2.Value * 1000
                    cnt = cnt + 100
                    ProgressBar1.Value = (TrackBar2.Value * 1000 - cnt)
                    System.Threading.Thread.Sleep(100)
                End While
                ProgressBar1.Visible = False
                Button3.Enabled = True
                Button2.Enabled = True
                Button3.Visible = True
                Button2.Visible = True

                ' The encoder stops only after the fade, so the faded tail ends up in the file;
                ' then the playback volume goes back to full.
                BassEnc.BASS_Encode_Stop(chan2)
                Bass.BASS_ChannelSetAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 1)
                Label15.Text = ""
            Else
                BassEnc.BASS_Encode_Stop(chan2)
                Label15.Text = ""
            End If

            Button3.Text = "Record"
            ' Releases the recording device.
            Bass.BASS_RecordFree() 'Stop recording
            RecordingStatus = "STOPPED"

            'If file exisits, add it to the library...
            If My.Computer.FileSystem.FileExists(recordfileandpath) = True Then
                Form1.DataGridView1.AllowUserToAddRows = True
                Form1.adddropped(recordfileandpath)
                Form1.DataGridView1.AllowUserToAddRows = False
                Form1.Validate()
                Form1.Table1BindingSource.EndEdit()
                Form1.Table1TableAdapter.Update(Form1.MusicDataSet.Tables("table1"))
                Form1.ToolStripLabel1.Text = "1 of " & Form1.DataGridView1.RowCount
                Label15.Text = "Recording Added to Library"
            End If

        End If

        ' If the recording was paused when it was stopped, the pause button goes back to "Pause"
        ' for the next recording.
        If Button2.Text = "Resume" Then
            Button2.Text = "Pause"
            Label15.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Pause and resume work only while a recording runs: a caption of "Record" on Button3 means
    ''' there is nothing to pause. As in Button3_Click, CheckBox7 unticked needs a loaded Stream,
    ''' and CheckBox7 ticked also plays the resume beep.
    ''' </summary>
    Public Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        If CheckBox7.Checked = False Then ' Dont care if turned off
            If Stream = 0 Then Exit Sub
        End If

        If Button3.Text = "Record" Then Exit Sub

        If Button2.Text = "Pause" Then
            ' Fade-out on pause uses TrackBar1's length and the same blocking countdown as the
            ' fade on stop.
            If CheckBox5.Checked = True Then

                'Stop flashing 
                FlashTimer.Enabled = False
                Label15.ForeColor = Color.Orange
                Label15.Text = "Pausing, Fading Out..."
                Button3.Enabled = False
                Button2.Enabled = False
                Button3.Visible = False
                Button2.Visible = False
                Application.DoEvents()
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0, TrackBar1.Value * 1000)

                'Progress bar
                cnt = 0
                ProgressBar1.Maximum = TrackBar1.Value * 1000
                ProgressBar1.Visible = True
                While cnt < TrackBar1.Value * 1000
                    cnt = cnt + 100
                    ProgressBar1.Value = (TrackBar1.Value * 1000 - cnt)
                    System.Threading.Thread.Sleep(100)
                End While
                ProgressBar1.Visible = False
                Button3.Enabled = True
                Button2.Enabled = True
                Button3.Visible = True
                Button2.Visible = True

                ' The encoder pauses only after the fade, so the last audio in the file is the
                ' faded part. The slide that follows, with a time of 0, puts the playback volume
                ' straight back to 1 while the encoder holds.
                BassEnc.BASS_Encode_SetPaused(chan2, True)
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 1, 0)
                Label15.Text = "Record Paused"
            Else
                ' stop flashing
                FlashTimer.Enabled = False
                Label15.ForeColor = Color.Orange
                BassEnc.BASS_Encode_SetPaused(chan2, True)
                Label15.Text = "Record Paused"
            End If

            ' Button2's caption becomes the pause state: "Resume" while paused and "Pause" while
            ' recording.
            RecordingStatus = "PAUSED"
            Button2.Text = "Resume"
        Else
            If CheckBox7.Checked = True Then Form1.playit("Button2")
            FlashTimer.Enabled = True

            ' Fade-in on resume is finished by Timer1_Tick's "Resuming, Fading In..." branch,
            ' which measures it against TrackBar1.
            If CheckBox6.Checked = True Then
                cnt = 0
                ProgressBar1.Maximum = TrackBar1.Value * 1000
                ProgressBar1.Visible = True
                Label15.Text = "Resuming, Fading In..."
                Button3.Enabled = False
                Button2.Enabled = False
                Button3.Visible = False
                Button2.Visible = False
                Timer1.Enabled = True
                Application.DoEvents()
                Bass.BASS_ChannelSetAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 0)
                Bass.BASS_ChannelSlideAttribute(Stream, BASSAttribute.BASS_ATTRIB_VOL, 1, TrackBar1.Value * 1000)
                System.Threading.Thread.Sleep(300)
            Else
                Label15.Text = "Recording"
                Application.DoEvents()
            End If

            RecordingStatus = "RECORDING"
            ' The encoder resumes at once, so the fade-in on Stream is captured in the file.
            BassEnc.BASS_Encode_SetPaused(chan2, False)
            Button2.Text = "Pause"
        End If
    End Sub
    ''' <summary>
    ''' Returning True keeps the recording going. The audio data is taken by the encoder attached to
    ''' the channel, so this callback has nothing to do with it.
    ''' </summary>
    Private Function MyRecording(ByVal handle As Integer, ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr) As Boolean
        Return True
    End Function
    Private Sub TrackBar2_ValueChanged(sender As System.Object, e As System.EventArgs)
        ' Fade lengths are whole seconds, and the fade code multiplies them by 1000.
        ToolTip1.SetToolTip(TrackBar2, TrackBar2.Value & " seconds")
    End Sub
    Private Sub TrackBar1_ValueChanged(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(TrackBar1, TrackBar1.Value & " seconds")
    End Sub
    ''' <summary>
    ''' The label text chooses the length: TrackBar2 for a fade at the start of recording and
    ''' TrackBar1 for a fade on resume. With 2 seconds set, cnt reaches 2000 on the 20th tick, which
    ''' hides the bar, stops the timer and shows the buttons again. Once the first branch sets the
    ''' label to "Recording", the second branch no longer matches on the same tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs)
        If Label15.Text = "Recording, Fading In..." Then
            cnt = cnt + 100
            If cnt >= TrackBar2.Value * 1000 Then
                Label15.Text = "Recording"
                ProgressBar1.Visible = False
                Timer1.Enabled = False
                Button3.Enabled = True
                Button2.Enabled = True
                Button3.Visible = True
                Button2.Visible = True
            Else
                ProgressBar1.Value = cnt
            End If
        End If
        If Label15.Text = "Resuming, Fading In..." Then
            cnt = cnt + 100
            If cnt >= TrackBar1.Value * 1000 Then
                Label15.Text = "Recording"
                ProgressBar1.Visible = False
                Timer1.Enabled = False
                Button3.Enabled = True
                Button2.Enabled = True
                Button3.Visible = True
                Button2.Visible = True
            Else
                ProgressBar1.Value = cnt
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each reset button zeroes one band and its setting and then reapplies the equaliser. Button13
    ''' handles EQ1, Button12 EQ2, Button4 EQ3 and so on up to Button11 for EQ10. The setting is not
    ''' saved here.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs)
        EQ1.Value = 0
        My.Settings.Item("g2") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs)
        EQ2.Value = 0
        My.Settings.Item("g3") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)
        EQ3.Value = 0
        My.Settings.Item("g4") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs)
        EQ4.Value = 0
        My.Settings.Item("g5") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs)
        EQ5.Value = 0
        My.Settings.Item("g6") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)
        EQ6.Value = 0
        My.Settings.Item("g7") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs)
        EQ7.Value = 0
        My.Settings.Item("g8") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)
        EQ8.Value = 0
        My.Settings.Item("g9") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs)
        EQ9.Value = 0
        My.Settings.Item("g10") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        EQ10.Value = 0
        My.Settings.Item("g11") = 0
        Form1.UpdateEQ()
    End Sub
    Private Sub FlashTimer_Tick(sender As System.Object, e As System.EventArgs)
        ' Flashes only while the label reads "Recording"; during a fade or a pause, the colour
        ' stays as it was last set.
        If Label15.Text = "Recording" Then
            If flashON = False Then
                Label15.ForeColor = Color.Black
                flashON = True
            ElseIf flashON = True Then
                Label15.ForeColor = Color.Orange
                flashON = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scroll is raised only when the user moves the bar, not when code sets Value, which is why
    ''' the reset buttons write the setting themselves. Each band stores its gain in the setting one
    ''' number above its own, here g11 for EQ10, and Form1.UpdateEQ then applies it.
    ''' </summary>
    Private Sub EQ10_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ10, "16KHz " & EQ10.Value & " gain")
        My.Settings.Item("g11") = EQ10.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ9_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ9, "8KHz " & EQ9.Value & " gain")
        My.Settings.Item("g10") = EQ9.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ8_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ8, "6KHz " & EQ8.Value & " gain")
        My.Settings.Item("g9") = EQ8.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ7_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ7, "4KHz " & EQ7.Value & " gain")
        My.Settings.Item("g8") = EQ7.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ6_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ6, "2KHz " & EQ6.Value & " gain")
        My.Settings.Item("g7") = EQ6.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ5_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ5, "1KHz " & EQ5.Value & " gain")
        My.Settings.Item("g6") = EQ5.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ4_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ4, "500Hz " & EQ4.Value & " gain")
        My.Settings.Item("g5") = EQ4.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ3_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ3, "250Hz " & EQ3.Value & " gain")
        My.Settings.Item("g4") = EQ3.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ2_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ2, "160Hz " & EQ2.Value & " gain")
        My.Settings.Item("g3") = EQ2.Value
        Form1.UpdateEQ()
    End Sub
    Private Sub EQ1_Scroll(sender As System.Object, e As System.EventArgs)
        ToolTip1.SetToolTip(EQ1, "80Hz " & EQ1.Value & " gain")
        My.Settings.Item("g2") = EQ1.Value
        Form1.UpdateEQ()
    End Sub
    ''' <summary>
    ''' Resets all ten bands, clears the preset box and turns the equaliser off. DoEvents lets the
    ''' UI catch up before the settings are saved.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs)
        ComboBox1.Text = ""
        EQ1.Value = 0
        EQ2.Value = 0
        EQ3.Value = 0
        EQ4.Value = 0
        EQ5.Value = 0
        EQ6.Value = 0
        EQ7.Value = 0
        EQ8.Value = 0
        EQ9.Value = 0
        EQ10.Value = 0
        CheckBox11.Checked = False
        Application.DoEvents()

        Try
            My.Settings.Item("g2") = 0
            My.Settings.Item("g3") = 0
            My.Settings.Item("g4") = 0
            My.Settings.Item("g5") = 0
            My.Settings.Item("g6") = 0
            My.Settings.Item("g7") = 0
            My.Settings.Item("g8") = 0
            My.Settings.Item("g9") = 0
            My.Settings.Item("g10") = 0
            My.Settings.Item("g11") = 0
            ' Saves the checkbox's current state, which is False after the line above.
            My.Settings.Item("EqualizerOn") = CheckBox11.Checked
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try

        Form1.UpdateEQ()
    End Sub
    ''' <summary>
    ''' Saves the equaliser's on/off state at once and reapplies it. If saving fails, the shared
    ''' settings error message is shown.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Try
            If CheckBox11.Checked = True Then ' On
                My.Settings.EqualizerOn = True
                My.Settings.Save()
                Form1.UpdateEQ()
            Else ' Off
                My.Settings.EqualizerOn = False
                My.Settings.Save()
                Form1.UpdateEQ()
            End If
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try
    End Sub

    ''' <summary>The effect handle on Stream of each effect that is on, by effect name; shared by
    ''' every opening of the panel.</summary>
    Private Shared ReadOnly effectHandles As New Dictionary(Of String, Integer)

    ''' <summary>Each effect track bar's value label and its text.</summary>
    Private Shared ReadOnly TrackbarLabels As String(,) = {{"echo_delay", "Label1", "Delay {0}ms"}, {"echo_wetdrymix", "Label2", "WetDry {0}%"},
        {"reverb_delay", "Label3", "Delay {0}ms"}, {"reverb_mix", "Label4", "Mix {0}db"},
        {"chorus_delay", "Label5", "Delay {0}ms"}, {"chorus_depth", "Label6", "Depth {0}%"}, {"chorus_feedback", "Label7", "Feedback {0}%"}, {"chorus_freq", "Label8", "Frequency {0}"}, {"chorus_wetdrymix", "Label9", "WetDry {0}%"},
        {"flanger_wetdrymix", "Label10", "WetDry {0}%"}, {"flanger_feedback", "Label11", "Feedback {0}%"}, {"flanger_freq", "Label12", "Frequency {0}"}, {"flanger_delay", "Label13", "Delay {0}ms"}, {"flanger_depth", "Label14", "Depth {0}%"}}

    ''' <summary>Phaser settings by name: dry mix, wet mix, feedback, rate, range, frequency.</summary>
    Private Shared ReadOnly PhaserPresets As New Dictionary(Of String, Single()) From {
        {"Default", {0.999F, 0.999F, 0, 1, 4, 100}}, {"Basic", {0.999F, 0.999F, 0, 1, 4, 100}},
        {"Fast", {0.999F, 0.999F, 0, 2, 4.5F, 100}}, {"Invert Feedback", {0.999F, -0.999F, -0.6F, 1, 4, 100}},
        {"Medium", {0.999F, 0.999F, 0, 0.5F, 3, 300}}, {"Shift", {0.999F, 0.999F, 0, 0.1F, 4, 300}},
        {"Feedback", {0.999F, 0.999F, 0.6F, 0.2F, 6, 200}}, {"Slow Invert Shift Feedback", {0.999F, -0.999F, -0.6F, 0.2F, 7, 100}},
        {"Tremolo Wah", {0.999F, 0.999F, 0.6F, 1, 4, 60}}}

    ''' <summary>Takes the effect off Stream and, when on, puts it back with these parameters.</summary>
    Private Sub ApplyEffect(ByVal name As String, ByVal effectOn As Boolean, ByVal type As BASSFXType, ByVal parameters As Object)
        ' Any earlier instance of this effect is removed first, so that turning it on again or
        ' changing a parameter never stacks two copies on Stream.
        Dim fx As Integer
        If effectHandles.TryGetValue(name, fx) Then
            Bass.BASS_ChannelRemoveFX(Stream, fx)
            effectHandles.Remove(name)
        End If
        ' The removal above still runs when the effect is turned off or there is no stream, so
        ' turning an effect off always clears its stored handle.
        If Not effectOn OrElse Stream = 0 Then Exit Sub
        fx = Bass.BASS_ChannelSetFX(Stream, type, 1)
        ' The handle is stored only when the effect was added and its parameters were accepted;
        ' the next call looks up this handle to remove the effect.
        If fx <> 0 AndAlso Bass.BASS_FXSetParameters(fx, parameters) Then effectHandles(name) = fx
    End Sub

    Public Sub doecho()
        ' The one delay slider sets both the left and the right echo delay.
        ApplyEffect("echo", echoON, BASSFXType.BASS_FX_DX8_ECHO, New BASS_DX8_ECHO With {.fWetDryMix = echo_wetdrymix.Value, .fLeftDelay = echo_delay.Value, .fRightDelay = echo_delay.Value})
    End Sub

    Public Sub doreverb()
        ' The reverb_delay slider feeds the reverb time.
        ApplyEffect("reverb", reverbON, BASSFXType.BASS_FX_DX8_REVERB, New BASS_DX8_REVERB With {.fReverbMix = reverb_mix.Value, .fReverbTime = reverb_delay.Value})
    End Sub

    Public Sub doflanger()
        ApplyEffect("flanger", flangerON, BASSFXType.BASS_FX_DX8_FLANGER, New BASS_DX8_FLANGER With {.fWetDryMix = flanger_wetdrymix.Value, .fDepth = flanger_depth.Value, .fFeedback = flanger_feedback.Value, .fFrequency = flanger_freq.Value, .fDelay = flanger_delay.Value})
    End Sub

    Public Sub dochorus()
        ApplyEffect("chorus", chorusON, BASSFXType.BASS_FX_DX8_CHORUS, New BASS_DX8_CHORUS With {.fWetDryMix = chorus_wetdrymix.Value, .fDepth = chorus_depth.Value, .fFeedback = chorus_feedback.Value, .fFrequency = chorus_freq.Value, .fDelay = chorus_delay.Value})
    End Sub

    Public Sub dophaser()
        ' An unknown or Nothing selection falls back to "Default"; the If with an empty string
        ' avoids passing Nothing to ContainsKey, which throws on a null key. Choosing "Fast", for
        ' example, gives a rate of 2 and a range of 4.5.
        Dim p() As Single = PhaserPresets(If(PhaserPresets.ContainsKey(If(PhaserEffectSelected, "")), PhaserEffectSelected, "Default"))
        ApplyEffect("phaser", PhaserON, BASSFXType.BASS_FX_BFX_PHASER, New Un4seen.Bass.AddOn.Fx.BASS_BFX_PHASER With {.fDryMix = p(0), .fWetMix = p(1), .fFeedback = p(2), .fRate = p(3), .fRange = p(4), .fFreq = p(5)})
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The shared flag is set before the effect is applied, because ApplyEffect takes its
        ' on/off state from that flag.
        echoON = CheckBox1.Checked
        doecho()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        reverbON = CheckBox2.Checked
        doreverb()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flangerON = CheckBox3.Checked
        doflanger()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        chorusON = CheckBox4.Checked
        dochorus()
    End Sub

    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PhaserON = CheckBox12.Checked
        dophaser()
    End Sub

    Private Sub phasereffectcombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Takes the preset name from the combo's text and reapplies the phaser with that preset's
        ' values.
        PhaserEffectSelected = phasereffectcombo.Text
        dophaser()
    End Sub

    ''' <summary>Keeps the value for Restore_Trackbars, shows it in the track bar's label and puts
    ''' the effect on again with it.</summary>
    Private Sub EffectTrackbar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' One handler serves all the effect sliders. The value is stored by control name, the
        ' matching label is found anywhere on the form, and the part of the name before the
        ' underscore selects the effect. With "chorus_depth" at 40, for example, Label6 shows
        ' "Depth 40%" and dochorus runs. A name with no entry in TrackbarLabels updates no label.
        Dim bar As TrackBar = DirectCast(sender, TrackBar)
        SavedTrackbars(bar.Name) = bar.Value
        For i As Integer = 0 To TrackbarLabels.GetUpperBound(0)
            If TrackbarLabels(i, 0) = bar.Name Then Controls.Find(TrackbarLabels(i, 1), True)(0).Text = String.Format(TrackbarLabels(i, 2), bar.Value)
        Next
        Select Case bar.Name.Split("_"c)(0)
            Case "echo" : doecho()
            Case "reverb" : doreverb()
            Case "flanger" : doflanger()
            Case "chorus" : dochorus()
        End Select
    End Sub

End Class
