' Collects an error report and offers to open a web page for sending it. It also turns mouse
' actions on the playback progress bar into cue-time tooltips and byte-position seeks on the BASS
' stream. It maps the volume control to BASS output volume and keeps focus on the lyrics window
' while karaoke mode is on. It scans the configured music folder for mp3 and m4a files and adds
' any not already in the library table, then saves the table. Much state is shared through form
' fields such as Stream, loopOn, SearchCancel, trackadded and errortext, and ToolStripButton3
' showing "Stop" is what marks playback as active.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Management
Imports System.Web
Imports System.Collections.ObjectModel

Imports Un4seen.Bass
Imports Un4seen.Bass.Bass
Imports Un4seen.Bass.AddOn.WinFX
Imports Un4seen.Bass.AddOn.Vst
Imports Un4seen.Bass.AddOn.Fx
Imports Un4seen.Bass.AddOn.Midi
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass.Misc
Imports DundasWinGauge

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks the user whether to send a report. Cancel does nothing, No shows the raw message, and
    ''' Yes builds errortext and opens the report page in the Error_Report form.
    ''' </summary>
    Private Sub SendError(ByVal error_message As String)

        ' Errors mentioning the splash screen get no dialog; the splash is just closed if it can
        ' take focus.
        If error_message.Contains("SplashScreen") Then
            If SplashScreen1.CanFocus Then
                SplashScreen1.Close()
            End If
            Exit Sub
        End If
        Dim myResult As Microsoft.VisualBasic.MsgBoxResult
        ' The DialogResult is cast to MsgBoxResult, which works because the Yes, No and Cancel
        ' values are numerically the same in both enums (6, 7 and 2).
        myResult = CType(MessageBox.Show("MP3 Library Player has encountered an error." & vbNewLine & vbNewLine & "To assist with fixing press YES to send a report to Tailspin Software", "Exception Error...", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1), Microsoft.VisualBasic.MsgBoxResult)
        ' The splash screen is closed after the dialog whatever the user chose.
        If SplashScreen1.CanFocus Then SplashScreen1.Close()

        If myResult = MsgBoxResult.Cancel Then Exit Sub
        If myResult = MsgBoxResult.No Then
            MsgBox(error_message, MsgBoxStyle.Information, "Error message...")
            Exit Sub
        End If


        If myResult = MsgBoxResult.Yes Then

            Cursor = Cursors.WaitCursor

            Dim moProc As ManagementObject
            Dim moReturn As ManagementObjectCollection
            Dim moSearch As ManagementObjectSearcher
            ' errortext is a form field and is rebuilt from scratch here, so an earlier report
            ' never carries over.
            errortext = "MP3 Library Error Report" & vbNewLine & vbNewLine
            Dim mydate As String
            Try
                ' Now is turned into text and parsed back before formatting day-first with a
                ' 24-hour clock. If that round trip throws, the Catch writes Now in its default
                ' form instead.
                mydate = Format(DateTime.Parse(Now), "dd/MM/yyyy HH:mm:ss")
                errortext = errortext & "Date: " & mydate & vbNewLine

            Catch
                errortext = errortext & "Date: " & Now & vbNewLine
            End Try

            Dim TotalMemory As Integer
            Dim AvailableMemory As Integer
            Dim installfolder As FileInfo
            Dim MyInstallDate As String

            ' Each probe has its own empty Catch, so a failing probe only drops its line and the
            ' rest of the report is still built.
            Try
                errortext = errortext & "Operating system: " & My.Computer.Info.OSFullName & " (" & My.Computer.Info.OSVersion.ToString & ")" & vbNewLine
            Catch
            End Try

            Try
                errortext = errortext & System.Environment.OSVersion.ServicePack.ToString & vbNewLine
            Catch
            End Try

            Try
                errortext = errortext & ".Net Run Time: " & System.Environment.Version.ToString & vbNewLine
            Catch
            End Try

            errortext = errortext & "Processor/s:"

            Dim s As String
            s = ""
            Try
                ' WMI query that adds one line per processor with its current and maximum clock
                ' speed in MHz.
                moSearch = New ManagementObjectSearcher( _
                  "Select * from Win32_Processor")

                moReturn = moSearch.Get()
                For Each moProc In moReturn
                    errortext = errortext & vbNewLine & moProc("Name") & ". Clock speed: Current=" & moProc("CurrentClockSpeed") & " MHz, Maximum=" & moProc("MaxClockSpeed") & " MHz"
                Next moProc
            Catch
            End Try
            ' Ends the processor section with a line break even when the WMI query fails, so the
            ' RAM lines still start on a new line.
            errortext = errortext & vbNewLine ' must be outside try

            Try
                ' Bytes are divided by 1024 twice to get MB. Below 1024 MB the figure is shown in
                ' whole MB; otherwise it is divided again and shown in GB with one decimal, e.g.
                ' 8,589,934,592 bytes gives 8192 MB and prints "8.0Gb".
                TotalMemory = CType(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024, Integer)
                AvailableMemory = CType(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024, Integer)
                If TotalMemory < 1024 Then
                    errortext = errortext & "Total RAM: " & Format(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024, "##") & "Mb" & vbNewLine
                Else
                    errortext = errortext & "Total RAM: " & Format(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024 / 1024, "##.0") & "Gb" & vbNewLine
                End If

                If AvailableMemory < 1024 Then
                    errortext = errortext & "Free RAM: " & Format(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024, "##") & "Mb" & vbNewLine
                Else
                    errortext = errortext & "Free RAM: " & Format(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024 / 1024, "##.0") & "Gb" & vbNewLine
                End If

            Catch
            End Try

            Try
                errortext = errortext & "Screen Resolution: " & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width & "x" & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height & vbNewLine & vbNewLine
            Catch
            End Try

            Try
                errortext = errortext & "Version: " & My.Application.Info.Version.ToString & vbNewLine
            Catch
            End Try
            Try
                ' The install date is taken as the creation time of the application's base
                ' directory. If reformatting that time throws, the Catch writes it unformatted.
                installfolder = New FileInfo(System.AppDomain.CurrentDomain.BaseDirectory)
                MyInstallDate = Format(DateTime.Parse(installfolder.CreationTime), "dd/MM/yyyy HH:mm:ss")
                errortext = errortext & "Installed: " & MyInstallDate & vbNewLine
            Catch
                installfolder = New FileInfo(System.AppDomain.CurrentDomain.BaseDirectory)
                errortext = errortext & "Installed: " & installfolder.CreationTime & vbNewLine
            End Try


            Try
                errortext = errortext & "Usage: " & My.Settings.Item("usage") & vbNewLine
            Catch
            End Try

            Try
                errortext = errortext & "Install folder: " & System.AppDomain.CurrentDomain.BaseDirectory & vbNewLine
            Catch

            End Try
            Try
                ' Number of rows currently in the bound track list.
                errortext = errortext & "Total Tracks: " & Table1BindingSource.Count
            Catch
            End Try
            ' The caught error text goes last, after a blank line, below all the system details.
            errortext = errortext & vbNewLine & vbNewLine & error_message

            ' Check connection before redirecting
            If My.Computer.Network.IsAvailable = True Then

                Try
                    ' A failed ping stops here with a message and resets the cursor. If Ping
                    ' itself throws, the Catch lets the code go on and open the report page
                    ' anyway.
                    If My.Computer.Network.Ping("www.tailspin-software.example", timeout) = False Then
                        MsgBox("Tailspin Software website timeout.", MsgBoxStyle.Information, "Web site error...")
                        Me.Cursor = Cursors.Default

                        Exit Sub
                    End If
                Catch

                End Try

                Try
                    ' Shows the report form and points its browser at the report page; any failure
                    ' is ignored.
                    Error_Report.Show()
                    Error_Report.WebBrowser2.Navigate("http://www.tailspin-software.example/mp3player/error_report.html")
                Catch
                End Try

                Me.Cursor = Cursors.Default
            Else
                ' The wait cursor is reset on every exit from the Yes path.
                MsgBox("No internet network connection found.", MsgBoxStyle.Information, "No web connection...") ' no connection
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

    End Sub

    'SHOW MOUSE CLICK POINT PLAY POSIONINTO TOOL TIP
    Public Sub MyProgressBar_mousemove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim displaytext As String
        Dim secondsleft As Double
        Dim passedtime As Double
        Dim myval As Integer
        ' Only builds a tooltip while a track plays; otherwise the tip is cleared.
        If ToolStripButton3.Text = "Stop" Then
            ' Percentage of the bar width under the mouse, e.g. X=100 on a 400-pixel bar gives 25.
            myval = CType(e.X / MyProgressBar.Width * 100, Integer)
            Dim position As Long
            Dim length As Long
            Dim Time1 As Double
            Dim time2 As Double
            Dim time3 As TimeSpan
            Dim mytime As String
            ' The bar's Maximum is treated as a byte count, the same scale mousedown passes to
            ' BASS_ChannelSetPosition. The hovered byte offset is converted to seconds and taken
            ' from the stream's total length.
            position = CType(MyProgressBar.Maximum / 100 * myval, Long)
            length = BASS_ChannelGetLength(Stream)
            time2 = BASS_ChannelBytes2Seconds(Stream, length)
            passedtime = BASS_ChannelBytes2Seconds(Stream, position)
            secondsleft = time2 - passedtime
            displaytext = ""
            ' trackprogressdislaytype picks the text. 1 is time remaining, 2 is percent remaining,
            ' 3 is time elapsed and 4 is percent elapsed. E.g. at 25% of a 200-second track whose
            ' length matches Maximum, type 1 shows "02:30" and type 2 shows "75%".
            If trackprogressdislaytype = 1 Then
                ' Seconds are rounded to a whole number for the TimeSpan, and hours appear only
                ' when the time is an hour or more.
                time3 = New TimeSpan(0, 0, CType(secondsleft, Integer))
                If time3.Hours > 0 Then
                    displaytext = Format(time3.Hours, "##00") & ":" & Format(time3.Minutes, "##00") & ":" & Format(time3.Seconds, "##00")
                Else
                    displaytext = Format(time3.Minutes, "##00") & ":" & Format(time3.Seconds, "##00")
                End If
            End If

            If trackprogressdislaytype = 2 Then displaytext = CType(100 - myval, String) & "%"
            If trackprogressdislaytype = 3 Then
                time3 = New TimeSpan(0, 0, CType(passedtime, Integer))
                If time3.Hours > 0 Then
                    displaytext = Format(time3.Hours, "##00") & ":" & Format(time3.Minutes, "##00") & ":" & Format(time3.Seconds, "##00")
                Else
                    displaytext = Format(time3.Minutes, "##00") & ":" & Format(time3.Seconds, "##00")
                End If
            End If
            If trackprogressdislaytype = 4 Then displaytext = CType(myval, String) & "%"
            ' DisplayTime2 keeps the hovered cue text, and the tooltip puts the DisplayTime field
            ' before it.
            DisplayTime2 = displaytext
            ToolTip1.SetToolTip(MyProgressBar, DisplayTime & " > Cue " & displaytext)
        Else
            ToolTip1.SetToolTip(MyProgressBar, "") ' remove tip
        End If
    End Sub

    'jump to any part of progress bar
    Public Sub MyProgressBar_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim myval As Integer
        ' Seeking only happens while a track plays.
        If ToolStripButton3.Text = "Stop" Then


            ' An active sample loop is stopped and its button reset before the jump.
            If sample_loop.CanFocus Then
                If loopOn = True Then
                    BASS_ChannelStop(samplechannel)
                    sample_loop.Button3.BackColor = Color.White
                    loopOn = False
                End If
            End If
            myval = CType(e.X / MyProgressBar.Width * 100, Integer)
            ' The bar is moved to the clicked percentage of its range, and DoEvents lets it
            ' repaint before the seek.
            MyProgressBar.Value = CType((MyProgressBar.Maximum - MyProgressBar.Minimum) / 100 * myval, Integer)
            Application.DoEvents()
            ' Same byte scale as the hover tooltip: with Maximum 10,000,000, a click at 25% seeks
            ' to byte 2,500,000.
            Dim pos As Long = CType(MyProgressBar.Maximum / 100 * myval, Long)
            BASS_ChannelSetPosition(Stream, pos, BASSMode.BASS_POS_BYTES)

            ' With auto-scroll on, the lyrics scroll is restarted at the stored interval so it
            ' follows the new position.
            If Form2.AutoScrollToolStripMenuItem.Checked Then
                Form2.ScrollTimer.Interval = myscrollintervaltime
                Form2.domyscroll()
            End If


            ' In karaoke mode the lyrics are resynced to the new position and the lyrics box gets
            ' focus back.
            If Form2.CanFocus Then
                If Form2.KaraokeToolStripMenuItem.Checked Then
                    Form2.endreached = False
                    Form2.RichTextBox1.ReadOnly = True
                    Form2.LyricsSelectTimer.Enabled = True
                    Form2.resynclyrics()
                    Form2.calcscrollposition()
                    Form2.RichTextBox1.Focus()
                End If
            End If

        Else
            ToolTip1.SetToolTip(MyProgressBar, "") ' remove tip
        End If
    End Sub

    ''' <summary>
    ''' Clicking the volume control in full-screen karaoke re-centres the lyrics and returns focus
    ''' to the lyrics box.
    ''' </summary>
    Public Sub VolumeCtl_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Form2.CanFocus Then
            If Form2.KaraokeToolStripMenuItem.Checked Then
                If Form2.FullScreenToolStripMenuItem.Checked Then
                    If Not Form2.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center Then
                        ' SelectionAlignment only affects selected paragraphs, so all text is
                        ' selected first so that every line gets centred, then deselected.
                        Form2.RichTextBox1.SelectAll()
                        Form2.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
                        Form2.RichTextBox1.DeselectAll()
                        Form2.RichTextBox1.Focus()
                    End If
                End If
                Form2.RichTextBox1.Focus()
            End If
        End If
    End Sub

    Public Sub VolumeCtl_valuechanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The control value is halved and scaled to BASS's 0–1 output volume, so 100 gives 0.5 and
        ' 200 gives 1.0. The tooltip shows the raw value.
        BASS_SetVolume(CType((VolumeCtl.Value / 2 / 100), Single))
        ToolTip1.SetToolTip(VolumeCtl, "Volume " & VolumeCtl.Value & "%")
    End Sub

    Public Sub VolumeCtl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Form2.CanFocus Then
            If Form2.KaraokeToolStripMenuItem.Checked Then
                Form2.RichTextBox1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans the music folder into the library. It is refused while recording or paused. Otherwise
    ''' it stops playback, frees the stream handles and resets the player UI to "Play" before
    ''' scanning.
    ''' </summary>
    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RecordingStatus = "RECORDING" Or RecordingStatus = "PAUSED" Then Exit Sub
        Find.Close()

        Timer1.Enabled = False
        BASS_ChannelStop(Stream)
        BASS_StreamFree(Stream)
        BASS_StreamFree(decoder)
        BASS_StreamFree(split)
        MyProgressBar.Value = MyProgressBar.Minimum
        ToolTip1.SetToolTip(MyProgressBar, "")

        BASS_ChannelStop(samplechannel)
        sample_loop.Button3.BackColor = Color.White


        loopOn = False
        TrackPlaying = ""
        playingBPM = 0
        ToolStripButton3.Text = "Play"
        mytooltiptext = "Play Start/Stop/Resume (shortcut s)"
        ToolStripButton3.Image = My.Resources.mp_play
        ' The scan needs an mp3path setting that is not empty and that points to a folder that
        ' exists.
        If My.Settings.Item("mp3path") = "" Or IsDBNull(My.Settings.Item("mp3path")) Then
            MsgBox("No MP3 folder location set in preferences!", MsgBoxStyle.Exclamation, "Invalid MP3 folder....")
            Exit Sub
        End If

        If System.IO.Directory.Exists(My.Settings.mp3path) = False Then
            MsgBox("The MP3 folder location set in preferences does not exists!", MsgBoxStyle.Exclamation, "Invalid MP3 folder....")
            Exit Sub
        End If

        ' SearchCancel is cleared before the progress window opens and is checked on every file,
        ' so a cancel stops the scan between files.
        SearchCancel = False


        folderprogress.Show()
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel2.Text = ""

        If SearchCancel Then
            GoTo skipfile
        End If

        ToolStripLabel1.Text = "Searching"
        MyProgressBar.Top = ProgressTopMargin
        VolumeCtl.Top = VolTopMargin
        fittoolstriphelpitem()
        folderprogress.Text = "Reading folders..."
        Application.DoEvents()

        Dim SubFolderbool As Object = ""

        ' The "subfolder" setting decides whether GetFiles recurses into subfolders or reads the
        ' top folder only.
        If My.Settings.Item("subfolder") = True Then SubFolderbool = FileIO.SearchOption.SearchAllSubDirectories
        If My.Settings.Item("subfolder") = False Then SubFolderbool = FileIO.SearchOption.SearchTopLevelOnly


        ' Watch performance of this step.............................
        Dim search As ReadOnlyCollection(Of String)
        Dim mypath As String
        Dim Filters(1) As String ' can be any number of filters

        ' Both wildcard patterns go to one GetFiles call, which returns files matching either of
        ' them.
        Filters(0) = "*.mp3"
        Filters(1) = "*.m4a"

        Try
            search = My.Computer.FileSystem.GetFiles(CType(My.Settings.Item("mp3path"), String), CType(SubFolderbool, FileIO.SearchOption), Filters)
        Catch

            MsgBox("The MP3 folder location set in preferences may be invalid or the MP3 files contained within are being blocked by the operating system." & vbNewLine & vbNewLine & "Check the folder path is valid and that the properties of any files contained within are NOT marked 'This file came from another computer and might be blocked to help protect this computer'", MsgBoxStyle.Exclamation, "Get files error....")
            Exit Sub
        End Try

        ' The progress maximum is the file count, so the bar fills as each file is counted.
        folderprogress.ProgressBar1.Maximum = search.Count

        Dim progresscount As Integer = 0
        trackadded = 0
        Dim numberoftrackexist As Integer = 0
        Dim myFile As String
        Dim Start As Integer
        Dim myfilename As String
        Dim mydirectory As String
        folderprogress.Text = "Scanning Tracks..."
        For Each myFile In search

            ' DoEvents keeps the progress window responsive and lets a cancel be seen before the
            ' next file.
            Application.DoEvents()
            If SearchCancel = True Then
                Exit For
            End If

            If myFile = "" Or IsDBNull(myFile) Then
                Continue For
            Else
                progresscount += 1
                folderprogress.ProgressBar1.Value = progresscount
                ' Splits at the last separator. For "C:\Music\a.mp3", Start is 9, FullPath is
                ' "C:\Music\" (with its trailing separator) and myfilename is "a.mp3". A result of
                ' 0 means there is no separator, and the file is skipped.
                Start = InStrRev(myFile, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                If Start = Nothing Then
                    Continue For
                Else
                    Dim FullPath As String
                    FullPath = Mid(myFile, 1, Start)
                    myfilename = Mid(myFile, Start + 1)
                    Dim extension As String
                    extension = LCase(System.IO.Path.GetExtension(myfilename))


                    ' Files without an extension are skipped.
                    If extension = "" Then Continue For

                    ' Folder paths over 247 characters or names over 259 are skipped and not
                    ' counted in either total.
                    If FullPath.Length > 247 OrElse myfilename.Length > 259 Then
                        Continue For ' skip file (loop) cos too big
                    End If
                    ' Each file is compared with every library row by name and folder, ignoring
                    ' case. A match counts as already present, and GoTo moves on to the next file.
                    For Each myrow As DataRow In MusicDataSet.Table1.Rows

                        If LCase(myrow("filename")) = LCase(myfilename) Then
                            If LCase(myrow("filepath")) = LCase(FullPath) Then ' dup
                                numberoftrackexist += 1
                                GoTo rowloop
                            End If
                        End If

                    Next

                    ' Gets the full path, the lower-case extension, the file name and the folder
                    ' with its trailing separator. The trackadded counter was reset before the
                    ' loop and is reported in the summary.
                    Add_Track2Library(myFile, extension, myfilename, FullPath)

                End If
            End If
' Sits just before Next, so jumping here moves straight on to the next file.
rowloop:
        Next ' continue for

' Reached when the loop ends or the user cancels; the adds made up to that point are still saved.
skipfile:
        folderprogress.Close()

        ' Pending grid edits are committed first so the adapter writes the whole table to the
        ' database, and then the bindings refresh the grid.
        Me.Validate()
        Table1BindingSource.EndEdit()
        Table1TableAdapter.Update(MusicDataSet.Tables("table1"))
        Table1BindingSource.ResetBindings(True)

        Try
            ' The position label needs a current cell; with an empty grid the Catch leaves the
            ' label as it was.
            ToolStripLabel1.Text = CType(DataGridView1.CurrentCell.RowIndex + 1, String) & " of " & DataGridView1.RowCount
        Catch
        End Try
        MsgBox(CType(trackadded, String) & " tracks added, " & numberoftrackexist & " already in library (ignored).", MsgBoxStyle.Information, "Scan Results...")
    End Sub


End Class
