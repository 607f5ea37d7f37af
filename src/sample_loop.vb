Imports Un4seen.Bass

''' <summary>
''' Loops a sample of the playing track: from the playing position, a number of beats long at the
''' track's BPM (two seconds when the BPM is unknown), played again and again over the track until
''' Loop is pressed again, the track stops or it is sought.
''' </summary>
Public Class sample_loop
    Private loopStart As Long

    Private Sub sample_loop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Get_BPM("sample_loop")
    End Sub

    ''' <summary>Shows the BPM of the playing track, as its library row holds it; where it holds
    ''' none and the option to find it is on, finds it with Bass FX's BPM detection and keeps it
    ''' in the row.</summary>
    Public Sub Get_BPM(ByVal caller As String)
        Dim row As DataGridViewRow = PlayingRow()
        If playingBPM = 0 AndAlso My.Settings.autoBPM AndAlso row IsNot Nothing Then
            Dim decoding As Integer = Bass.BASS_StreamCreateFile(TrackPlaying, 0, 0, BASSFlag.BASS_STREAM_DECODE)
            Dim seconds As Double = Bass.BASS_ChannelBytes2Seconds(decoding, Bass.BASS_ChannelGetLength(decoding))
            playingBPM = Math.Max(0, CInt(AddOn.Fx.BassFx.BASS_FX_BPM_DecodeGet(decoding, 0, seconds, Utils.MakeLong(60, 180), AddOn.Fx.BASSFXBpm.BASS_FX_FREESOURCE, Nothing, IntPtr.Zero)))
            If playingBPM > 0 Then
                row.Cells("bpm").Value = playingBPM
                Form1.SaveLibrary()
            End If
        End If
        Label1.Text = If(playingBPM > 0, playingBPM & " BPM", "BPM unknown, the loop is 2 seconds")
    End Sub

    Private Function LoopMilliseconds() As Integer
        Return CInt(If(playingBPM > 0, NumericUpDown1.Value * 60000 / playingBPM, 2000))
    End Function

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If loopOn Then
            Timer1.Enabled = False
            Bass.BASS_ChannelStop(samplechannel)
            Bass.BASS_StreamFree(samplechannel)
            Button3.BackColor = Color.White
            loopOn = False
            Exit Sub
        End If
        If Form1.ToolStripButton3.Text <> "Stop" OrElse TrackPlaying = "" Then
            MsgBox("Play a track first.", MsgBoxStyle.Information, "Nothing playing...")
            Exit Sub
        End If
        Bass.BASS_StreamFree(samplechannel)
        samplechannel = Bass.BASS_StreamCreateFile(TrackPlaying, 0, 0, BASSFlag.BASS_DEFAULT)
        loopStart = Bass.BASS_ChannelGetPosition(Stream, BASSMode.BASS_POS_BYTES)
        Bass.BASS_ChannelSetPosition(samplechannel, loopStart, BASSMode.BASS_POS_BYTES)
        Bass.BASS_ChannelPlay(samplechannel, False)
        Timer1.Interval = LoopMilliseconds()
        Timer1.Enabled = True
        Button3.BackColor = Color.LightGreen
        loopOn = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Bass.BASS_ChannelSetPosition(samplechannel, loopStart, BASSMode.BASS_POS_BYTES)
        Bass.BASS_ChannelPlay(samplechannel, False)
    End Sub
End Class
