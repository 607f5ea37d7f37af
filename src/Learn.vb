''' <summary>
''' Learns the karaoke times of the playing track: while it plays, each press of Mark line (or the
''' space bar) takes the playing position as the time of the next line of the lyrics. Save keeps
''' the times, one line each in seconds, in the track's karaoketimes and marks it as karaoke.
''' </summary>
Public Class Learn
    Private ReadOnly times As New List(Of Double)
    ''' <summary>The library row of the track that played when the window opened.</summary>
    Private row As DataGridViewRow

    Private Sub Learn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        times.Clear()
        row = PlayingRow()
        RichTextBox1.ReadOnly = True
        ToolStripLabel1.Text = "0 of " & RichTextBox1.Lines.Length & " lines"
    End Sub

    Private Sub MarkToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkToolStripButton.Click
        If times.Count >= RichTextBox1.Lines.Length Then Exit Sub
        times.Add(Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(Stream, Un4seen.Bass.Bass.BASS_ChannelGetPosition(Stream, Un4seen.Bass.BASSMode.BASS_POS_BYTES)))
        Dim start As Integer = RichTextBox1.GetFirstCharIndexFromLine(times.Count - 1)
        RichTextBox1.Select(start, RichTextBox1.Lines(times.Count - 1).Length)
        RichTextBox1.ScrollToCaret()
        ToolStripLabel1.Text = times.Count & " of " & RichTextBox1.Lines.Length & " lines"
    End Sub

    Private Sub RichTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox1.KeyPress
        If e.KeyChar = " "c Then
            e.Handled = True
            MarkToolStripButton_Click(sender, e)
        End If
    End Sub

    Public Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If row Is Nothing OrElse times.Count = 0 Then Exit Sub
        row.Cells("lyrics").Value = RichTextBox1.Text
        row.Cells("karaoketimes").Value = String.Join(vbCrLf, times.Select(Function(t) t.ToString("0.00", Globalization.CultureInfo.InvariantCulture)))
        row.Cells("karaoke").Value = True
        Form1.SaveLibrary()
        ToolStripLabel1.Text = "Saved"
    End Sub

    Private Sub Learn_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Form2.LearnToolStripMenuItem.Checked = False
    End Sub
End Class
