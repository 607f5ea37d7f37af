' Prints the open playlist through a print preview. It temporarily adds Length and BPM columns to
' the grid and fills them by matching each row's path and filename against the music table. It
' adds up track lengths in the shared PlayTime field, sets up a DGVPrinter with titles, column
' widths and styles, shows the preview, and then removes the two added columns.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        printDoc = New System.Drawing.Printing.PrintDocument()
        ' An empty label text is treated as no open playlist, so nothing is added to the grid.
        If ToolStripLabel2.Text = "" Then
            MsgBox("Open a playlist before printing.", MsgBoxStyle.Information, "No Playlist...")
            Exit Sub
        End If
        ' Resetting here keeps each print's total from including earlier runs.
        PlayTime = New TimeSpan
        Dim row As DataGridViewRow
        PlaylistGrid.Columns.Add("Length", "Length")
        PlaylistGrid.Columns.Add("BPM", "  BPM")
        For Each row In PlaylistGrid.Rows
            ' The loop stops at the first row with a missing or empty artist or filename, so later
            ' rows get no length or BPM.
            If row.Cells("artist").Value Is Nothing Then Exit For
            If IsDBNull(row.Cells("artist").Value) Then Exit For
            If row.Cells("artist").Value = "" Then Exit For
            If row.Cells("filename").Value Is Nothing Then Exit For
            If IsDBNull(row.Cells("filename").Value) Then Exit For
            If row.Cells("filename").Value = "" Then Exit For
            ' Apostrophes are doubled to escape them inside the RowFilter string literal; for
            ' example, Don't.mp3 becomes Don''t.mp3.
            Dim filename As String = Replace(row.Cells("filename").Value, "'", "''", 1, -1, CompareMethod.Text)
            Dim dv As New DataView(MusicDataSet.Table1)
            Dim length() As String
            Try
                ' If the filter throws or matches nothing, the row is skipped and its Length and
                ' BPM cells stay empty.
                dv.RowFilter = "filepath = '" & Replace(row.Cells("path").Value & "", "'", "''", 1, -1, CompareMethod.Text) & "'" & " AND filename = '" & filename & "'"
                If dv.Count = 0 Then
                    dv.Dispose()
                    Continue For
                End If
            Catch
                dv.Dispose()
                Continue For
            End Try

            ' The track length must have three colon-separated parts; for example, "0:03:45"
            ' becomes TimeSpan(0, 3, 45).
            length = dv.Item(0).Row("tracklength").split(":"c)

            Dim spanToAdd As New TimeSpan(length(0), length(1), length(2))
            PlayTime = PlayTime.Add(spanToAdd)

            row.Cells("Length").Value = dv.Item(0).Row("tracklength")
            row.Cells("BPM").Value = dv.Item(0).Row("bpm")
            dv.Dispose()
        Next

        Dim printer As Object = New DGVPrinterHelper.DGVPrinter()
        printer.Title = ToolStripLabel2.Text
        printer.Subtitle = playcnt & " tracks, playing time: " & PlayTime.Days & " days, " & PlayTime.Hours & " hours, " & PlayTime.Minutes & " minutes and " & PlayTime.Seconds & " seconds."
        printer.TitleFont = New Font(New FontFamily("Tahoma"), 10, FontStyle.Bold)
        printer.SubTitleFont = New Font(New FontFamily("Tahoma"), 10, FontStyle.Regular)
        printer.subtitlespacing = 10
        printer.PageNumbers = True
        printer.PageNumberInHeader = False
        printer.PorportionalColumns = False
        printer.HeaderCellAlignment = StringAlignment.Center
        printer.PreviewDialogIcon = My.Resources.music_cd
        If My.MySettings.Default.printheaders = True Then printer.PrintColumnHeaders = True

        printer.PageSettings.Landscape = False
        printer.PrintSettings.DefaultPageSettings.Landscape = False
        Dim Avail As Integer = 0
        ' The available width comes from the default printer's printable area, in hundredths of an
        ' inch.
        If printDoc.DefaultPageSettings.Landscape = True Then
            Avail = CInt(printDoc.DefaultPageSettings.PrintableArea.Height)
        Else
            Avail = CInt(printDoc.DefaultPageSettings.PrintableArea.Width)
        End If
        ' Artist gets 40% and Title 60%, each minus 120; for example, Avail 800 gives 200 and 360.
        printer.ColumnWidths.Add("Artist", ((Avail / 10) * 4) - 120)
        printer.ColumnWidths.Add("Title", ((Avail / 10) * 6) - 120)
        printer.ColumnWidths.Add("Length", 60)
        printer.ColumnWidths.Add("BPM", 40)
        ' Every grid column gets a cloned style with a white background and black text.
        If My.MySettings.Default.printbackground = False Then
            For i As Integer = 0 To PlaylistGrid.Columns.Count - 1
                printer.ColumnStyles(PlaylistGrid.Columns.Item(i).Name) = PlaylistGrid.DefaultCellStyle.Clone
                printer.ColumnStyles(PlaylistGrid.Columns.Item(i).Name).backcolor = Color.White
                printer.ColumnStyles(PlaylistGrid.Columns.Item(i).Name).forecolor = Color.Black
            Next
        End If
        ' This makes sure a BPM style exists before its alignment is set.
        If Not printer.ColumnStyles.ContainsKey("BPM") Then printer.ColumnStyles("BPM") = PlaylistGrid.DefaultCellStyle.Clone
        printer.ColumnStyles(PlaylistGrid.Columns("BPM").Name).Alignment = DataGridViewContentAlignment.MiddleRight
        printer.Footer = "MP3 Library Player - Version " & My.Application.Info.Version.ToString
        printer.FooterSpacing = 50
        printer.FooterFont = New Font(New FontFamily("Tahoma"), 10, FontStyle.Regular)
        printer.FooterAlignment = StringAlignment.Near
        printer.PrintPreviewDataGridView(PlaylistGrid)
        ' The added columns are removed only after the preview returns, which restores the grid's
        ' layout.
        PlaylistGrid.Columns.Remove("Length")
        PlaylistGrid.Columns.Remove("BPM")
        row.Dispose()
    End Sub
End Class
