''' <summary>
''' Makes MP3 copies of the selected library tracks at the chosen bitrate in the chosen folder,
''' with the MP3 encoder (lame.exe) beside the program, as recording does.
''' </summary>
Public Class Convert

    ''' <summary>
    ''' The bitrate list starts at 128, and the folder box takes the saved library folder only when
    ''' it is still empty.
    ''' </summary>
    Private Sub Convert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboBox1.SelectedItem = "128"
        If TextBox1.Text = "" Then TextBox1.Text = My.Settings.mp3path
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using d As New FolderBrowserDialog With {.Description = "Choose the folder for the copies", .SelectedPath = TextBox1.Text}
            If d.ShowDialog() = DialogResult.OK Then TextBox1.Text = d.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' Three checks run in order (encoder beside the program, an existing folder, at least one
    ''' selected row), and each failure exits before any file is touched.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not IO.File.Exists(IO.Path.Combine(My.Application.Info.DirectoryPath, "lame.exe")) Then
            MsgBox("Ensure the MP3 encoder (lame.exe) exists in the install folder.", MsgBoxStyle.Exclamation, "Missing MP3 encoder...")
            Exit Sub
        End If
        If Not IO.Directory.Exists(TextBox1.Text) Then
            MsgBox("Choose an existing folder for the copies.", MsgBoxStyle.Information, "No folder...")
            Exit Sub
        End If
        Dim rows As List(Of DataGridViewRow) = Form1.DataGridView1.SelectedRows.Cast(Of DataGridViewRow)().ToList()
        If rows.Count = 0 Then
            MsgBox("Select the library tracks to convert first.", MsgBoxStyle.Information, "No tracks selected...")
            Exit Sub
        End If
        ProgressBar1.Maximum = rows.Count
        ProgressBar1.Value = 0
        Dim made As Integer
        For Each row As DataGridViewRow In rows
            ' The path cell keeps its trailing separator, so plain concatenation gives the full
            ' path.
            Dim source As String = row.Cells("filepath").Value & row.Cells("FilenameDataGridViewTextBoxColumn").Value
            ' For example, "a.mp3" at 128 becomes "a-128kbps.mp3" in the chosen folder.
            Dim target As String = IO.Path.Combine(TextBox1.Text, IO.Path.GetFileNameWithoutExtension(source) & "-" & CStr(ComboBox1.SelectedItem) & "kbps.mp3")
            Label4.Text = "Converting " & IO.Path.GetFileName(source)
            Application.DoEvents()
            ' Only existing .mp3 files, matched in any case, are encoded. Other rows still move
            ' the progress bar but are not counted.
            If LCase(IO.Path.GetExtension(source)) = ".mp3" AndAlso IO.File.Exists(source) Then
                ' Each path is quoted so that spaces stay inside one argument.
                Dim info As New ProcessStartInfo("lame", "--quiet --mp3input -b " & CStr(ComboBox1.SelectedItem) & " """ & source & """ """ & target & """") With {.UseShellExecute = False}
                Using encoder As Process = Process.Start(info)
                    ' Files are encoded one at a time, and only exit code 0 counts as made.
                    encoder.WaitForExit()
                    If encoder.ExitCode = 0 Then made += 1
                End Using
            End If
            ProgressBar1.Value += 1
        Next
        ' For example, 2 successes from 3 rows gives "2 of 3 tracks converted".
        Label4.Text = made & " of " & rows.Count & " tracks converted"
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
