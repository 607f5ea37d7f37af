''' <summary>
''' Finds the beats per minute of the playing track from taps to its beat (a click on Tap or the
''' Ctrl key) and stores them in the track's bpm.
''' </summary>
Public Class BPMForm
    Private ReadOnly taps As New List(Of DateTime)

    Private Sub BPMForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        trackstartedinbpm = False
        Text = If(Form1.ToolStripButton3.Text = "Stop", "Click or Ctrl Key to the Beat", "Play the track, then click to the beat")
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Form1.ToolStripButton3.Text <> "Play" Then Exit Sub
        trackstartedinbpm = True
        Form1.ToolStripButton3_Click(Nothing, Nothing)
    End Sub

    Private Sub Tap()
        If taps.Count > 0 AndAlso (DateTime.Now - taps.Last()).TotalSeconds > 2 Then taps.Clear()
        taps.Add(DateTime.Now)
        If taps.Count > 1 Then Label1.Text = Beats() & " BPM" Else Label1.Text = "Keep tapping..."
    End Sub

    ''' <summary>Sixty seconds over the mean time between the taps.</summary>
    Private Function Beats() As Integer
        Return CInt(Math.Round(60 / ((taps.Last() - taps.First()).TotalSeconds / (taps.Count - 1))))
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Tap()
    End Sub

    Private Sub BPMForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ControlKey Then Tap()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim row As DataGridViewRow = PlayingRow()
        If taps.Count < 2 OrElse row Is Nothing Then
            MsgBox("Tap to the beat of the track first.", MsgBoxStyle.Information, "No beat...")
            Exit Sub
        End If
        playingBPM = Beats()
        row.Cells("bpm").Value = playingBPM
        Form1.SaveLibrary()
        Close()
    End Sub
End Class
