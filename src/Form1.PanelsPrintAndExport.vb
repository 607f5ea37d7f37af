' Handlers on the main form for deleting a saved playlist, toggling the visual effect window,
' reloading the library grid, drawing the playlist list box, switching the left side panel between
' the sound and playlist views, print-previewing the library grid and exporting selected library
' rows to CSV. Many menu items hold no logic and forward to a toolbar button handler with Nothing
' for both arguments. SidePanelInUse and SplitContainer1.Panel1Collapsed together record which
' side panel is showing: DoSidePanel reads them, and DisplaySound and DisplayPlaylist set them.
' Several handlers return at once while RecordingStatus is "RECORDING" or "PAUSED".
Imports Un4seen.Bass.AddOn.Sfx
Imports Un4seen.Bass.AddOn.Fx
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Imports System.IO
Imports System.Math
Imports System.Convert
Imports System.Drawing.Printing
Imports System.Web
Imports System.Xml.XPath
Imports microsoft.win32
Imports DGVPrinterHelper
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the playlist named in ToolStripLabel2 by matching each row shown in PlaylistGrid to
    ''' one Table2 row, deleting those rows and saving Table2 through the table adapter.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs only with a playlist name in the label and exactly one list item selected, since
        ' that item is the one removed at the end.
        If ListBox1.Items.Count <= 0 Then Exit Sub
        If ToolStripLabel2.Text = "" Then Exit Sub
        If ListBox1.SelectedItems.Count = 0 Then Exit Sub
        If ListBox1.SelectedItems.Count > 1 Then Exit Sub


        Dim pd As DataRow
        Dim myButtons As MessageBoxButtons = MessageBoxButtons.YesNo
        Dim myresult As MsgBoxResult = MessageBox.Show("Are you sure you want to delete the " + ToolStripLabel2.Text + " playlist?", "Confirm...", myButtons, MessageBoxIcon.Exclamation)
        If myresult = vbNo Then Exit Sub

        ' Pending cell edits are committed first so the cell values compared below are current.
        PlaylistGrid.EndEdit()
        PlaylistGrid.Update()
        PlaylistGrid.Refresh()
        Application.DoEvents()

        ' VB sizes the array by its upper bound, so it holds Rows.Count + 1 slots; skipcnt is
        ' raised before each store, so slot 0 is never written.
        Dim skiparray(MusicDataSet.Table2.Rows.Count) As Integer
        Dim skipcnt As Integer = 0
        ' Walks backwards because each pass removes row I, and going down keeps the indices still
        ' to visit unchanged; the loop starts at Count - 2, so the grid's last row is neither
        ' matched nor removed.
        For I = PlaylistGrid.Rows.Count - 2 To 0 Step -1
            ' Only the first Table2 row of this playlist not yet taken that matches artist, title,
            ' path and filename is taken, and playcnt drops by one per match.
            For Each pd In MusicDataSet.Table2.Rows
                ' Array.IndexOf against skiparray keeps a Table2 row from being claimed twice when
                ' the playlist holds the same track more than once.
                If pd("ID") = ToolStripLabel2.Text AndAlso Array.IndexOf(skiparray, CInt(pd("seq"))) < 0 Then
                    If pd("artist") = PlaylistGrid.Rows(I).Cells("artist").Value Then
                        If pd("title") = PlaylistGrid.Rows(I).Cells("title").Value Then
                            If pd("path") = PlaylistGrid.Rows(I).Cells("path").Value Then
                                If pd("filename") = PlaylistGrid.Rows(I).Cells("filename").Value Then
                                    skipcnt = skipcnt + 1
                                    skiparray(skipcnt) = pd("seq")
                                    playcnt = playcnt - 1
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' The grid row is removed whether or not a Table2 row matched it.
            PlaylistGrid.Rows.Remove(PlaylistGrid.Rows(I))
        Next

        ' Trims the array to the slots actually filled; for example, three matches leave slots 1
        ' to 3 holding seq values and slot 0 holding 0.
        ReDim Preserve skiparray(skipcnt)
        For I = LBound(skiparray) To UBound(skiparray)
            ' For an Integer, Nothing is 0, so the unused slot 0 is skipped.
            If skiparray(I) <> Nothing Then
                Dim playlistrow As musicDataSet.Table2Row = MusicDataSet.Table2.FindByseq(skiparray(I))
                ' Any error from the delete, including FindByseq finding no row, is ignored so the
                ' rest of the rows are still deleted.
                Try
                    playlistrow.Delete()
                Catch
                End Try
            End If
        Next


        PlaylistGrid.Update()
        PlaylistGrid.Refresh()
        Application.DoEvents()
        Me.Validate()
        Table2BindingSource.EndEdit()
        ' The rows marked by Delete are written to the database here; until then they are only
        ' marked in the dataset.
        Table2TableAdapter.Update(MusicDataSet.Tables("table2"))

        ListBox1.Items.Remove(ListBox1.SelectedItem)
        ToolStripLabel2.Text = ""

    End Sub

    ''' <summary>
    ''' Toggles the visual effect window: shows it with its timer running if it is not shown,
    ''' otherwise stops the timer, stops and frees the plugin held in hSFX, then closes it.
    ''' </summary>
    Public Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub

        Find.Close()
        ' CanFocus is false while the form is not visible, so this is the "open" branch.
        If Effect.CanFocus = False Then
            Effect.VisualTimer.Enabled = True
            Effect.Show()
        Else
            ' The timer is turned off before the plugin handle is stopped and freed.
            Effect.VisualTimer.Enabled = False
            BassSfx.BASS_SFX_PluginStop(hSFX)
            BassSfx.BASS_SFX_PluginFree(hSFX)
            Effect.Close()
        End If

    End Sub

    ''' <summary>
    ''' SaveLibrary runs before Fill reloads Table1 from the database, and the selected row's seq is
    ''' kept in SelectedRowID so ReSelectRow can select it again after the reload.
    ''' </summary>
    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'refresh table
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub

        SaveLibrary()
        If DataGridView1.SelectedRows.Count > 0 Then
            SelectedRowID = DataGridView1.SelectedRows(0).Cells("SeqDataGridViewTextBoxColumn").Value
        End If

        Table1TableAdapter.Fill(MusicDataSet.Table1)
        Application.DoEvents()
        ToolStripLabel1.Text = "1 of " & DataGridView1.RowCount
        ' Clears any column auto-filter, so the reloaded grid shows all rows.
        DataGridViewAutoFilterColumnHeaderCell.RemoveFilter(DataGridView1)

        ReSelectRow()

    End Sub

    ''' <summary>
    ''' Owner-draws each playlist name, painting selected items with a Moccasin background over the
    ''' default one.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.Graphics.FillRectangle(Brushes.Moccasin, e.Bounds)
        End If

        ' Index is -1 when there is no item to draw, so text is drawn only for a real item.
        If e.Index >= 0 Then
            Using sb As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ListBox1.GetItemText(ListBox1.Items(e.Index)), e.Font, sb, e.Bounds)
            End Using
        End If

        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Each of these menu handlers passes Nothing as sender and e to the toolbar handler that holds
    ''' the logic.
    ''' </summary>
    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton3_Click(Nothing, Nothing)
    End Sub

    Private Sub NextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton2_Click(Nothing, Nothing)
    End Sub

    Private Sub PreviousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton4_Click(Nothing, Nothing)
    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton6_Click(Nothing, Nothing)

    End Sub

    Private Sub MP3TagEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton8_Click(Nothing, Nothing)
    End Sub

    Private Sub MP3TagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton9_Click(Nothing, Nothing)
    End Sub

    Private Sub AnalyseBPMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton20_Click(Nothing, Nothing)
    End Sub

    Private Sub DeleteTracToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton10_Click(Nothing, Nothing)
    End Sub

    Private Sub FindTrackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton5_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Flips the playlist check of each selected row on its own, so a mixed selection is inverted
    ''' row by row rather than set to one value.
    ''' </summary>
    Private Sub CheckTrackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Otherrow As DataGridViewRow
        For Each Otherrow In DataGridView1.SelectedRows
            If Otherrow.Cells("playlist").Value = True Then
                Otherrow.Cells("playlist").Value = False
            Else
                Otherrow.Cells("playlist").Value = True
            End If
        Next
    End Sub

    Private Sub LyricsBiographyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton19_Click(Nothing, Nothing)
    End Sub

    Private Sub UnCheckAllTracksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton13_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoSidePanel("sound")
    End Sub

    Private Sub EffectsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton23_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\mp3player.chm", HelpNavigator.Topic, "main.htm")
    End Sub

    ''' <summary>
    ''' Opens, switches or collapses the left panel for "sound" or "playlist".
    ''' </summary>
    Private Sub DoSidePanel(ByVal mypanelname As String)
        Find.Close()

        ' With the panel collapsed, Form2 is removed from Panel2 if it is there: DataGridView1 is
        ' put back into Panel2 and Form2 is closed before the requested panel is shown.
        If SplitContainer1.Panel1Collapsed = True Then
            Find.Close()
            If SplitContainer1.Panel2.Controls.Contains(Form2) Then
                SplitContainer1.Panel2.Controls.Add(DataGridView1)
                Form2.Close()
            End If
            If mypanelname = "playlist" Then
                DisplayPlaylist()
            End If
            If mypanelname = "sound" Then
                DisplaySound()
            End If
        Else
            If mypanelname = "sound" Then
                ' Asking for the panel that is already showing collapses it; closing the sound
                ' panel is refused while recording or paused.
                If SidePanelInUse = "sound" Then
                    If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
                    Sound.Close()
                    SplitContainer1.Panel1Collapsed = True
                Else
                    DisplaySound()
                End If
            ElseIf mypanelname = "playlist" Then
                If SidePanelInUse = "playlist" Then
                    SplitContainer1.Panel1Collapsed = True
                Else
                    ' Switching from the sound panel to the playlist closes Sound, so it is also
                    ' refused while recording or paused.
                    If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
                    Sound.Close()
                    DisplayPlaylist()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Embeds the Sound form in Panel1 as a child control and marks "sound" as the panel in use.
    ''' </summary>
    Private Sub DisplaySound()

        PlayListToolStrip.Visible = False
        ' A form must stop being top level before it can be given a control as its parent;
        ' WinForms throws otherwise.
        Sound.TopLevel = False
        Sound.Parent = SplitContainer1.Panel1
        Sound.Dock = DockStyle.Fill
        Sound.Show()
        Sound.BringToFront()
        SplitContainer1.Panel1Collapsed = False
        SidePanelInUse = "sound"
        ' The splitter is placed 4 pixels past the right edge of Sound.GroupBox4, and the minimum
        ' scroll height of 508 makes Panel1 scroll when it is shorter than that.
        SplitContainer1.SplitterDistance = Sound.GroupBox4.Right + 4
        SplitContainer1.Panel1.AutoScrollMinSize = New Point(Sound.Width, 508)

    End Sub

    Private Sub DisplayPlaylist()
        PlayListToolStrip.Visible = True
        SplitContainer1.Panel1Collapsed = False
        SidePanelInUse = "playlist"
        ' Uses the same Sound.GroupBox4 edge as DisplaySound, so both panels open at the same
        ' width.
        SplitContainer1.SplitterDistance = Sound.GroupBox4.Right + 4
        SplitContainer1.Panel1.AutoScrollMinSize = New Point(SplitContainer1.Panel1.Width, 508)
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Convert.Show()
    End Sub

    Private Sub ToolStripStatusLabel2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Cycles the display type through 1, 2, 3, 4 and back to 1; a starting value of 0 goes to
        ' 1.
        trackprogressdislaytype = trackprogressdislaytype + 1
        If trackprogressdislaytype > 4 Then trackprogressdislaytype = 1

    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DataGridView1.SelectAll()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton24_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButton12_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Print-previews DataGridView1 with DGVPrinter, landscape, with the grid's current column
    ''' widths and visibility deciding the layout.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim PrintColumns As Integer

        Dim setlyrics As Boolean = False
        Dim lyricsvisible As Boolean = DataGridView1.Columns("lyrics").Visible
        Dim biovisible As Boolean = DataGridView1.Columns("bio").Visible
        ' If lyrics or bio is visible the user may hide both for this report: Cancel stops, Yes
        ' hides them, and No prints them as they are.
        If DataGridView1.Columns("lyrics").Visible = True Or DataGridView1.Columns("bio").Visible = True Then
            Dim myButtons As MessageBoxButtons = MessageBoxButtons.YesNoCancel
            Dim myresult As MsgBoxResult = MessageBox.Show("Library columns 'Lyrics' or 'Biography' are enabled, this could cause the row heights to be increased which will create a large number of pages." & vbNewLine & vbNewLine & "Would you like to disable these two columns on the report (recommended)?" & vbNewLine & vbNewLine & "Note: Changing the column widths in the library or disabling/enabling library columns in preferences, denotes how the report will look.", "Warning large report expected", myButtons, MessageBoxIcon.Exclamation)
            If myresult = vbCancel Then Exit Sub
            If myresult = vbYes Then
                DataGridView1.Columns("lyrics").Visible = False
                DataGridView1.Columns("bio").Visible = False
                setlyrics = True

            End If

        End If

        ' Held as Object, so the printer's members are bound at run time.
        Dim printer As Object = New DGVPrinterHelper.DGVPrinter()

        ' The playlist column is given a width of 0 in the report.
        printer.ColumnWidths.Add(DataGridView1.Columns("playlist").Name, 0)

        'remove background colour from printed reports
        If My.Settings.printbackground = False Then
            ' Columns 1 to 23, by index, get a copy of the default cell style set to black text on
            ' white, so no grid colours are printed.
            For PrintColumns = 1 To 23 'select copy default for no background
                printer.ColumnStyles(DataGridView1.Columns(PrintColumns).Name) = DataGridView1.DefaultCellStyle.Clone
                printer.ColumnStyles(DataGridView1.Columns(PrintColumns).Name).backcolor = Color.White
                printer.ColumnStyles(DataGridView1.Columns(PrintColumns).Name).forecolor = Color.Black
            Next
        End If
        printer.Title = "MP3 Library Player"
        printer.TitleFont = New System.Drawing.Font(New FontFamily("Tahoma"), 10, FontStyle.Bold)
        printer.PageNumbers = True
        printer.PageNumberInHeader = False
        printer.PorportionalColumns = False
        printer.HeaderCellAlignment = StringAlignment.Center
        ' Column headers are set on only when the setting is on; otherwise the printer's own
        ' default applies.
        If My.Settings.printheaders = True Then printer.PrintColumnHeaders = True
        printer.PageSettings.Landscape = True
        ' Landscape is set on both the page settings and the print settings' default page
        ' settings.
        printer.PrintSettings.DefaultPageSettings.Landscape = True
        printer.PrintPreviewDataGridView(DataGridView1)
        ' After the preview returns, the lyrics and bio columns get back the visibility they had
        ' before; this runs only if the user chose Yes.
        If setlyrics = True Then
            DataGridView1.Columns("lyrics").Visible = lyricsvisible
            DataGridView1.Columns("bio").Visible = biovisible
        End If
    End Sub

    ''' <summary>
    ''' Writes the selected library rows to a CSV file chosen by the user, optionally after a header
    ''' line, then opens Explorer with the file selected.
    ''' </summary>
    Private Sub ExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Select the Library rows you wish to export.", MsgBoxStyle.Information, "No rows selected")
            Exit Sub
        End If

        Dim c As DataGridViewCell
        Dim r As DataGridViewRow

        Dim myDialog As New SaveFileDialog
        myDialog.Filter = "CSV files (*.csv)|*.csv"
        myDialog.FilterIndex = 1
        myDialog.RestoreDirectory = True
        myDialog.InitialDirectory = My.Settings.mp3path
        myDialog.Title = "Enter name for exported file"
        myDialog.FileName = "MP3 Library Player.csv"
        myDialog.CheckPathExists = True
        myDialog.DefaultExt = "csv"

        'throws exception if user tries to save to directory without write permissions
        If myDialog.ShowDialog = DialogResult.OK Then
            If myDialog.FileName <> vbNullString Then
                Dim outfile As StreamWriter
                Try
                    ' A failure to create the file is reported and ends the export before anything
                    ' is written.
                    outfile = New StreamWriter(myDialog.FileName)
                Catch
                    MsgBox("Error creating CSV output file!", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End Try

                Me.Cursor = Cursors.WaitCursor

                ' output the column headings...
                Dim line$
                Dim linecounter% = 0
                Dim colcnt As Integer

                line$ = ""
                linecounter = 0

                If My.Settings.printheaders = True Then
                    For Each cols As DataGridViewColumn In DataGridView1.Columns
                        If cols.Visible = True Then
                            If cols.Name <> "playlist" Then
                                ' Each field is written with a leading comma, and the first comma
                                ' is cut off after the loop; header texts are not quoted.
                                line$ = line$ & "," & cols.HeaderText
                            End If
                        End If
                    Next
                    If line.StartsWith(",") Then line = line.Substring(1, line.Length - 1)
                    outfile.WriteLine(line$)
                End If

                line = ""
                ' Although named colcnt, this is the number of selected rows.
                colcnt = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) 'and export each row...
                Dim loopcnt As Integer
                ' Selected rows are read from the last index of SelectedRows down to 0.
                For loopcnt = colcnt - 1 To 0 Step -1
                    r = DataGridView1.SelectedRows.Item(loopcnt)

                    For Each c In r.Cells
                        If c.Visible = True Then
                            ' Column index 3 is left out, as the playlist column is in the header
                            ' line.
                            If c.ColumnIndex <> 3 Then 'checked (playlist), as in the header row
                                ' Indices 22 and 23 are cleaned for CSV: double quotes become
                                ' single quotes, tabs and line breaks become spaces, and commas
                                ' are removed.
                                If c.ColumnIndex = 22 Or c.ColumnIndex = 23 Then ' lyrics or biography
                                    Dim Lyric As String = c.FormattedValue.ToString().Replace("""", "'")
                                    Lyric = Lyric.Replace(Microsoft.VisualBasic.ControlChars.Tab, " ")
                                    Lyric = Lyric.Replace(Microsoft.VisualBasic.ControlChars.CrLf, " ") ' chr 13 & chr 10
                                    Lyric = Lyric.Replace(Microsoft.VisualBasic.ControlChars.Lf, " ") 'chr10
                                    Lyric = Lyric.Replace(Microsoft.VisualBasic.ControlChars.Cr, " ") 'chr 13

                                    Lyric = Lyric.Replace(",", "")
                                    Dim lenstr As Integer = Lyric.Length
                                    ' A value longer than 30000 characters is written as two
                                    ' quoted fields.
                                    If lenstr > 30000 Then


                                        Dim part1 As String
                                        Dim part2 As String
                                        part1 = Mid(Lyric, 1, 30000)
                                        part2 = Mid(Lyric, 30001)


                                        ' The cut moves to the first ". " after character 30000;
                                        ' for example, if ". " starts at position 5 of part2,
                                        ' part1 is characters 1 to 30005, ending with the full
                                        ' stop, and part2 starts at 30007, past the space; with no
                                        ' ". " the cut stays at 30000 and part2 starts at 30001.
                                        Dim strResult As Integer = InStr(part2, ". ", CompareMethod.Text)
                                        part1 = Mid(Lyric, 1, 30000 + strResult)
                                        part2 = Mid(Lyric, 30000 + strResult + If(strResult > 0, 2, 1))


                                        line$ = line$ & "," & ControlChars.Quote & part1 & ControlChars.Quote
                                        line$ = line$ & "," & ControlChars.Quote & part2 & ControlChars.Quote

                                    Else
                                        line$ = line$ & "," & ControlChars.Quote & Lyric & ControlChars.Quote
                                    End If
                                Else
                                    ' Other cells are quoted with only commas removed, so any
                                    ' double quote inside them is written unchanged.
                                    line$ = line$ & "," & ControlChars.Quote & c.FormattedValue.ToString().Replace(",", "") & ControlChars.Quote
                                End If
                            End If
                        End If
                    Next
                    If line.StartsWith(",") Then line = line.Substring(1, line.Length - 1)
                    ' Only a non-empty line is written and counted, so linecounter counts data
                    ' rows and leaves out the header.
                    If line > "" Then
                        linecounter = linecounter + 1
                        outfile.WriteLine(line$)
                    End If
                    line$ = ""
                Next

                Me.Cursor = Cursors.Default
                outfile.Close()
                MsgBox(linecounter & " tracks added to " & vbNewLine & myDialog.FileName & vbNewLine & vbNewLine & "Press OK to open folder.", MsgBoxStyle.Information, "Export Completed")
                Try
                    ' explorer /select opens the folder with the new file highlighted; a failure
                    ' to start Explorer is ignored.
                    Call Shell("explorer /select,""" & myDialog.FileName & """", 1)
                Catch
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens Explorer for the current row's track, with the file selected if it exists or else at
    ''' the folder alone.
    ''' </summary>
    Private Sub OpenContainingFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DataGridView1.Rows.Count = 0 Then Exit Sub

        ' The path is the filepath value joined directly to the filename value, with no separator
        ' added between them.
        If File.Exists(DataGridView1("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value) Then
            Try
                Call Shell("explorer /select,""" & DataGridView1("filepath", DataGridView1.CurrentCell.RowIndex).Value & DataGridView1("FilenameDataGridViewTextBoxColumn", DataGridView1.CurrentCell.RowIndex).Value & """", 1)
            Catch
            End Try
        Else
            Try
                Call Shell("explorer " & DataGridView1("filepath", DataGridView1.CurrentCell.RowIndex).Value, 1)
            Catch
            End Try
        End If

    End Sub

End Class
