Imports System.Reflection
Imports Un4seen.Bass

Public Class SoundTests

    ''' <summary>A playing track with the sound panel open from the toolbar.</summary>
    Private Shared Function PlayingWithPanel() As Form1
        ' Starts with one track, clicks the toolbar button that starts playback, then opens the
        ' sound panel, so each test here has a playing Module1.Stream for effects and tempo to act
        ' on. Calling ToolStripButton23_Click again closes the panel.
        Dim main As Form1 = Program.StartWithTracks("a.mp3")
        main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
        Ui.CallPrivate(main, "ToolStripButton23_Click", Nothing, EventArgs.Empty)
        Return main
    End Function

    ''' <summary>
    ''' Reads the gain back from BASS rather than from the slider, so tests see what the stream
    ''' actually got. The band is a zero-based index into Module1.EQHandle: slider EQ3 maps to band
    ''' 2. The assert fails the test when the handle no longer names a live effect.
    ''' </summary>
    Private Shared Function Gain(ByVal band As Integer) As Single
        Dim eq As New BASS_DX8_PARAMEQ
        Assert.True(Bass.BASS_FXGetParameters(Global.mp3player.Module1.EQHandle(band), eq))
        Return eq.fGain
    End Function

    <Fact>
    Public Sub PanelOpensAndClosesFromTheToolbar()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithPanel()
                   Assert.False(main.SplitContainer1.Panel1Collapsed)
                   ' Opening docks the Sound form in Panel1 of the split container, and a second
                   ' click collapses that panel again.
                   Assert.True(main.SplitContainer1.Panel1.Controls.Contains(Global.mp3player.My.Forms.Sound))
                   Ui.CallPrivate(main, "ToolStripButton23_Click", Nothing, EventArgs.Empty)
                   Assert.True(main.SplitContainer1.Panel1Collapsed)
               End Sub)
    End Sub

    <Fact>
    Public Sub EqualiserSlidersZeroResetAndEnable()
        Ui.Run(Sub()
                   PlayingWithPanel()
                   Dim sound As Sound = Global.mp3player.My.Forms.Sound
                   sound.CheckBox11.Checked = True
                   sound.EQ3.Value = 7
                   ' Setting Value does not raise Scroll, so the handler is called directly; it
                   ' both stores 7 in settings and pushes it to band 2, whose centre stays at 250
                   ' Hz.
                   Ui.CallPrivate(sound, "EQ3_Scroll", Nothing, EventArgs.Empty)
                   Assert.Equal(7, Global.mp3player.My.Settings.g4)
                   Assert.Equal(7.0F, Gain(2))
                   Assert.Equal(250.0F, Global.mp3player.Module1.Bands(2).fCenter)

                   ' Unticking CheckBox11 zeroes the live gain while the slider keeps 7, and
                   ' ticking it again restores 7, so the switch reapplies slider values rather
                   ' than resetting them.
                   sound.CheckBox11.Checked = False
                   Assert.Equal(0.0F, Gain(2))
                   sound.CheckBox11.Checked = True
                   Assert.Equal(7.0F, Gain(2))

                   ' Button4 puts both the slider and the live gain back to 0.
                   Ui.CallPrivate(sound, "Button4_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, sound.EQ3.Value)
                   Assert.Equal(0.0F, Gain(2))

                   sound.EQ9.Value = -5
                   Ui.CallPrivate(sound, "EQ9_Scroll", Nothing, EventArgs.Empty)
                   ' Button14 is expected to reset the stored values too, with g10 at 0 after EQ9
                   ' was moved to -5, and to turn EqualizerOn off.
                   Ui.CallPrivate(sound, "Button14_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, Global.mp3player.My.Settings.g10)
                   Assert.False(Global.mp3player.My.Settings.EqualizerOn)
               End Sub)
    End Sub

    <Fact>
    Public Sub TempoSpeedsUpTheStream()
        Ui.Run(Sub()
                   PlayingWithPanel()
                   Global.mp3player.My.Forms.Sound.tempo_trackbar.Value = 60
                   Dim start As Long = Bass.BASS_ChannelGetPosition(Global.mp3player.Module1.Stream, BASSMode.BASS_POS_BYTES)
                   Ui.Wait(500)
                   Dim moved As Long = Bass.BASS_ChannelGetPosition(Global.mp3player.Module1.Stream, BASSMode.BASS_POS_BYTES) - start
                   ' The bounds scale 176400 by the half second waited: 88200 times 1.45 to 1.9
                   ' gives 127890 to 167580 bytes, so the test passes only if the stream ran
                   ' clearly faster than that baseline yet under double it.
                   Assert.InRange(moved, 176400 * 0.5 * 1.45, 176400 * 0.5 * 1.9)
               End Sub)
    End Sub

    <Fact>
    Public Sub EffectCheckBoxesPutTheirEffectOnAndOff()
        Ui.Run(Sub()
                   PlayingWithPanel()
                   Dim sound As Sound = Global.mp3player.My.Forms.Sound
                   ' effectHandles is private and static, so it is read by reflection; it maps an
                   ' effect name to its BASS FX handle and, being static, stays the same
                   ' dictionary however often the panel is opened.
                   Dim effects = CType(GetType(Sound).GetField("effectHandles", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Dictionary(Of String, Integer))
                   sound.CheckBox1.Checked = True
                   sound.echo_delay.Value = 300
                   Assert.True(Global.mp3player.Module1.echoON)
                   ' Moving echo_delay after the box is ticked updates both Label1 and the echo
                   ' already on the stream, read back as fLeftDelay.
                   Assert.Equal("Delay 300ms", sound.Label1.Text)
                   Dim echo As New BASS_DX8_ECHO
                   Assert.True(Bass.BASS_FXGetParameters(effects("echo"), echo))
                   Assert.Equal(300.0F, echo.fLeftDelay)
                   sound.CheckBox2.Checked = True
                   sound.CheckBox3.Checked = True
                   sound.CheckBox4.Checked = True
                   sound.CheckBox12.Checked = True
                   Assert.Equal({"chorus", "echo", "flanger", "phaser", "reverb"}, effects.Keys.OrderBy(Function(k) k))
                   ' The handle is kept first because unticking removes the entry; the failed
                   ' BASS_FXGetParameters on it then shows the effect left the channel, not just
                   ' the dictionary.
                   Dim echoHandle As Integer = effects("echo")
                   sound.CheckBox1.Checked = False
                   Assert.False(Global.mp3player.Module1.echoON)
                   Assert.False(effects.ContainsKey("echo"))
                   Assert.False(Bass.BASS_FXGetParameters(echoHandle, echo))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedPanelPutsEachEffectOnTheTrackOnce()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithPanel()
                   Global.mp3player.My.Forms.Sound.CheckBox1.Checked = True
                   Global.mp3player.My.Forms.Sound.CheckBox2.Checked = True
                   ' Closing and reopening the panel with echo and reverb ticked must not put them
                   ' on the stream a second time.
                   Ui.CallPrivate(main, "ToolStripButton23_Click", Nothing, EventArgs.Empty)
                   Ui.CallPrivate(main, "ToolStripButton23_Click", Nothing, EventArgs.Empty)
                   Global.mp3player.My.Forms.Sound.CheckBox2.Checked = False
                   Dim effects = CType(GetType(Sound).GetField("effectHandles", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Dictionary(Of String, Integer))
                   Assert.False(effects.ContainsKey("reverb"))
                   ' The channel's effects minus the equaliser handles must equal the dictionary's
                   ' handles exactly, so a duplicate from the reopen, or a reverb not removed,
                   ' shows as an extra handle.
                   Assert.Equal(effects.Values.OrderBy(Function(h) h), Bass.ChannelOf(Global.mp3player.Module1.Stream).Effects.Except(Global.mp3player.Module1.EQHandle).OrderBy(Function(h) h))
               End Sub)
    End Sub

    <Fact>
    Public Sub SoundPanelKeysWorkThePlayer()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithPanel()
                   Dim sound As Sound = Global.mp3player.My.Forms.Sound
                   Global.mp3player.Module1.VolumeCtl.Value = 50
                   Ui.CallPrivate(sound, "Sound_KeyPress", sound, New KeyPressEventArgs("u"c))
                   Assert.Equal(55, Global.mp3player.Module1.VolumeCtl.Value)
                   Ui.CallPrivate(sound, "Sound_KeyPress", sound, New KeyPressEventArgs("a"c))
                   ' After 'u' raises the volume by 5, 'a' pauses, leaving the button on Resume,
                   ' and 's' brings it back to Stop, the text it shows while playing.
                   Assert.Equal("Resume", main.ToolStripButton3.Text)
                   Ui.CallPrivate(sound, "Sound_KeyPress", sound, New KeyPressEventArgs("s"c))
                   Assert.Equal("Stop", main.ToolStripButton3.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RecordingEndsAsANewLibraryTrack()
        Library.LinkEncoder()
        Ui.Run(Sub()
                   Dim main As Form1 = PlayingWithPanel()
                   Dim sound As Sound = Global.mp3player.My.Forms.Sound
                   sound.CheckBox10.Checked = False
                   sound.CheckBox5.Checked = False
                   ' Button3 starts the recording and, on its second call, stops it; Button2
                   ' pauses and then resumes in between.
                   sound.Button3_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("RECORDING", Global.mp3player.Module1.RecordingStatus)
                   Ui.Wait(1000)
                   sound.Button2_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("PAUSED", Global.mp3player.Module1.RecordingStatus)
                   Ui.Wait(1500)
                   sound.Button2_Click(Nothing, EventArgs.Empty)
                   Ui.Wait(1000)
                   sound.Button3_Click(Nothing, EventArgs.Empty)
                   Assert.Equal("STOPPED", Global.mp3player.Module1.RecordingStatus)
                   Assert.Equal("Recording Added to Library", sound.Label15.Text)
                   ' Single requires exactly one library row whose filename has the recording
                   ' prefix, so stopping added the file once.
                   Dim recorded As DataRow = main.MusicDataSet.Table1.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("filename")).StartsWith("MP3LibraryPlayerRecording"))
                   Using file As TagLib.File = TagLib.File.Create(CStr(recorded("filepath")) & CStr(recorded("filename")))
                       ' About 1 s recorded, 1.5 s paused and 1 s more: a file without the pause
                       ' lasts near 2 s, while 3.5 s would mean the paused time was recorded too,
                       ' hence 1.5 to 2.8.
                       Assert.InRange(file.Properties.Duration.TotalSeconds, 1.5, 2.8)
                   End Using
               End Sub)
    End Sub
End Class
