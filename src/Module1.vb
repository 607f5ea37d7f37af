''' <summary>
''' The program's shared state: the playing stream chain, the effect and equaliser handles, the
''' recording state and the texts and flags that the forms hand to each other.
''' </summary>
Module Module1


    Public Stream, decoder, split, samplechannel, hSFX As Integer
    Public EQHandle(9) As Integer
    Public Bands() As Un4seen.Bass.BASS_DX8_PARAMEQ = Enumerable.Range(0, 10).Select(Function(i) New Un4seen.Bass.BASS_DX8_PARAMEQ).ToArray()
    Public RecordingStatus, errortext, FilterText, savedlyrics, savedbio, TrackPlaying, DisplayTime, DisplayTime2, PhaserEffectSelected, versionsender As String
    Public settingsmessage As String = "Unable to read or save your user settings." & vbCrLf & "Delete the user settings file (user.config) of MP3 Library Player and start again."
    Public versxml1, versxml2, versxml3, versxml4, trackprogressdislaytype, trackadded, playingBPM, myscrollintervaltime As Integer
    Public SavedFormHeight, SavedFormWidth, SavedFormPosX, SavedFormPosY, ColumnsFilteredCount As Integer
    Public minimode, loopOn, SearchCancel, invalidstring, trackstartedinbpm, MainFormLoadingComplete As Boolean
    Public echoON, reverbON, flangerON, chorusON, PhaserON As Boolean
    Public SelectedRowID As Object
    Public GenreArray() As String
    Public player As libZPlay.ZPlay
    Public VolumeCtl As New TrackBar
    Public MyProgressBar As New ProgressBar
    ''' <summary>The last value of each effect track bar of Sound, by the track bar's name.</summary>
    Public SavedTrackbars As New Dictionary(Of String, Integer)
    Public hVisDC As IntPtr

    Public Sub CentreMe(ByVal f As Form)
        Dim area As Rectangle = Screen.FromControl(f).WorkingArea
        f.Location = New Point(area.Left + (area.Width - f.Width) \ 2, area.Top + (area.Height - f.Height) \ 2)
    End Sub

    ''' <summary>Sets invalidstring to whether the text holds a character that a file name may not
    ''' hold, and if so says which ones those are.</summary>
    Public Sub Check4Invalids(ByVal text As String, ByVal what As String)
        Const invalids As String = "\/:*?""<>|"
        invalidstring = text.IndexOfAny(invalids.ToCharArray()) >= 0
        If invalidstring Then
            MsgBox(what & " cannot contain any of the following characters:" & vbCrLf & "\ / : * ? "" < > |", MsgBoxStyle.Exclamation, "Invalid characters...")
        End If
    End Sub

    ''' <summary>The library row of the playing track; Nothing when none plays or it is not in
    ''' the library.</summary>
    Public Function PlayingRow() As DataGridViewRow
        If TrackPlaying = "" Then Return Nothing
        Return Form1.DataGridView1.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(row) row.Cells("filepath").Value & row.Cells("FilenameDataGridViewTextBoxColumn").Value = TrackPlaying)
    End Function

    ''' <summary>Puts Sound's effect track bars back to their last values; their handlers set the
    ''' value labels.</summary>
    Public Sub Restore_Trackbars()
        For Each saved As KeyValuePair(Of String, Integer) In SavedTrackbars.ToList()
            CType(Sound.Controls.Find(saved.Key, True)(0), TrackBar).Value = saved.Value
        Next
    End Sub

End Module
