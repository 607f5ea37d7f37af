' Backs up, restores and deletes copies of the player's library, which lives in music.mdb in the
' application's base directory. A backup is a pair of files that share one time-stamped base name:
' a copy of the database with the .mlp extension, and an .mlg text file that holds the genre and
' favourites settings. Restore copies an .mlp over music.mdb, refills Form1's tables and playlist
' list, then reloads both settings from the matching .mlg if it exists. Delete removes both files
' of a pair. The three buttons share the lastbackupfolder setting: Backup saves the chosen folder
' there, and all three open their dialogs at it, or at the user's documents folder while it is
' empty.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Public Class backup

    ''' <summary>
    ''' Form1.SaveLibrary runs as the form opens, so it comes before any backup, restore or delete
    ''' that the buttons start.
    ''' </summary>
    Private Sub backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Backup, makes a copy of the current library database including Lyrics, Biography and Custom Genres etc."
        Label1.Text &= vbCrLf & vbCrLf & "Restore, replaces the current library with one made with Backup."
        Label1.Text &= vbCrLf & vbCrLf & "Delete, removes backup files made with Backup."
        Form1.SaveLibrary()
    End Sub

    ''' <summary>
    ''' Asks for a folder, writes the .mlp database copy and then the .mlg settings file, and closes
    ''' the form whatever the outcome. Any exception in the copy or in either write lands in the
    ''' single catch and shows one generic error.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'make a copy of access db
        Dim backupname As String
        Dim stamp As String

        Dim result As DialogResult

        Dim d As New FolderBrowserDialog

        d.RootFolder = Environment.SpecialFolder.Desktop
        d.ShowNewFolderButton = True

        ' An empty setting means no backup folder has been chosen yet, so the dialog starts in the
        ' user's documents folder.
        If My.Settings.lastbackupfolder = "" Then
            d.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Else
            d.SelectedPath = My.Settings.lastbackupfolder
        End If

        d.Description = "Choose backup folder"
        result = d.ShowDialog()

        If result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If d.SelectedPath = "" Then
            Exit Sub
        End If

        ' Saving the folder has its own Try, so a settings failure only warns and the backup still
        ' goes ahead.
        Try
            My.Settings.lastbackupfolder = d.SelectedPath
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
        End Try

        ' The stamp joins the weekday name, the unpadded day, the month name, the year and the
        ' 24-hour time to the second with underscores. The .mlp and .mlg names share it, so
        ' restore and delete can find one file from the other by swapping the extension.
        stamp = Format(Now, "dddd_%d_MMMM_yyyy_HH_mm_ss")
        backupname = stamp & "_MP3LibraryPlayer_BACKUP.mlp"

        Dim backupgenresname As String
        backupgenresname = stamp & "_MP3LibraryPlayer_BACKUP.mlg"
        Dim backupname2 As String = stamp & "_MP3LibraryPlayer_BACKUP"
        'copy db
        Try
            FileIO.FileSystem.CopyFile(System.AppDomain.CurrentDomain.BaseDirectory & "music.mdb", d.SelectedPath & IO.Path.DirectorySeparatorChar & backupname, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

            'check if genres saved as settings
            Dim genresstring = ""
            Dim stringCollection As System.Collections.Specialized.StringCollection
            'Retrieves last session's Genre and favList list
            stringCollection = My.Settings.mygenres
            ' For an empty collection this ReDims to a zero-length array, so the loop runs no
            ' times and the line written is empty.
            ReDim GenreArray(stringCollection.Count - 1)
            stringCollection.CopyTo(GenreArray, 0)
            Array.Sort(GenreArray)

            Dim x2 As Integer
            ' Joins the sorted names, each followed by a bar. For example, Rock and Jazz give
            ' Jazz|Rock|, and the trailing bar is trimmed below.
            For x2 = 0 To GenreArray.Length - 1
                genresstring &= GenreArray(x2) & "|"
            Next

            If Microsoft.VisualBasic.Right(genresstring, 1) = "|" Then
                genresstring = Microsoft.VisualBasic.Left(genresstring, genresstring.Length - 1)
            End If

            ' Append is False, so this first line replaces any file of the same name and the file
            ' holds only this backup's genres.
            My.Computer.FileSystem.WriteAllText(d.SelectedPath & IO.Path.DirectorySeparatorChar & backupgenresname, genresstring, False)
            '==========================

            'check if genres saved as settings

            'Retrieves last session's Genre and favList list
            stringCollection = My.Settings.favList
            ' The favourites go through the same sort and join, reusing GenreArray. They are
            ' appended after a CRLF so they sit on the second line. If the genre line was empty,
            ' the file then starts with that CRLF, which restore checks for.
            ReDim GenreArray(stringCollection.Count - 1)
            stringCollection.CopyTo(GenreArray, 0)
            Array.Sort(GenreArray)

            genresstring = ""
            Dim x As Integer
            For x = 0 To GenreArray.Length - 1
                genresstring &= GenreArray(x) & "|"
            Next

            If Microsoft.VisualBasic.Right(genresstring, 1) = "|" Then
                genresstring = Microsoft.VisualBasic.Left(genresstring, genresstring.Length - 1)
            End If
            My.Computer.FileSystem.WriteAllText(d.SelectedPath & IO.Path.DirectorySeparatorChar & backupgenresname, vbCrLf & genresstring, True)
            '==========================

            MessageBox.Show("Library Db successfully copied to:" & vbCrLf & vbCrLf & d.SelectedPath & IO.Path.DirectorySeparatorChar & backupname2, "Backup successful...", MessageBoxButtons.OK)

        Catch
            MessageBox.Show("Error backing up library database!", "Backup error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' The dialog is disposed and the form closed after both success and failure, because the
        ' catch does not leave the method.
        d.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Replaces music.mdb with a chosen .mlp, then reloads Form1's tables, playlist list and
    ''' navigator label. It then restores the genre and favourites settings from the paired .mlg
    ''' when that file exists.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'restore db
        Dim strExtension As String
        Dim answer As MsgBoxResult

        answer = MessageBox.Show("Restore will overwrite the current library database. Continue?" & vbCrLf & vbCrLf & "(Use 'Backup' if you wish to save the current library database first)", "Warning library rebuild...", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If answer = vbCancel Then
            Exit Sub
        End If

        Dim d As New OpenFileDialog

        If My.Settings.lastbackupfolder = "" Then
            d.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Else
            d.InitialDirectory = My.Settings.lastbackupfolder
        End If

        d.Filter = "MP3 Library Player backup files (*.mlp)|*.mlp"
        d.FilterIndex = 1
        d.Title = "Select MP3 Library Player backup to restore..."
        ' Clearing FileName first lets the empty check below stand for a cancelled dialog, since
        ' the result of ShowDialog is not tested.
        d.FileName = ""
        d.Multiselect = False
        d.ShowDialog()

        If d.FileName = "" Then
            Exit Sub
        End If

        ' Only the extension is checked, after lower-casing, so .MLP passes too. The file's
        ' content is not inspected.
        strExtension = System.IO.Path.GetExtension(d.FileName)
        strExtension = LCase(strExtension)

        If strExtension <> ".mlp" Then
            MsgBox("Selected file is Not an MP3 Library Player backup database file!", MsgBoxStyle.Information, "Incorrect database format...")
            Exit Sub
        End If

        Try
            ' Overwrite is True, so the current database is replaced without a prompt.
            My.Computer.FileSystem.CopyFile(d.FileName, System.AppDomain.CurrentDomain.BaseDirectory & "music.mdb", True)
            d.Dispose()

            Try
                ' Any exception from this fill is taken to mean a backup without the Karaoke
                ' column, and Form1.Add_Kar_Column is called to add it.
                Form1.Table1TableAdapter.Fill(Form1.MusicDataSet.Table1)
            Catch

                MsgBox("The backup file you are restoring was created before Karaoke was added." & vbCrLf & vbCrLf & "Creating missing database fields to restored database.", MsgBoxStyle.Information, "Pre Karaoke backup...")

                Form1.Add_Kar_Column()
            End Try

            ' The navigator label shows 0 of 0 for an empty library, otherwise position 1 of the
            ' grid's row count.
            If Form1.Table1BindingSource.Count = 0 Then
                Form1.ToolStripLabel1.Text = "0 of 0"
            Else
                Form1.ToolStripLabel1.Text = " 1 of " & Form1.DataGridView1.RowCount
            End If

            Form1.ToolStripComboBox1.SelectedItem = My.Settings.playmode

            Form1.Table2TableAdapter.Fill(Form1.MusicDataSet.Table2)

            Dim ps As String = ""

            Dim x As Integer
            Form1.ListBox1.Items.Clear()
            ' The view sorts Table2's rows by ID, so equal IDs sit next to each other and the loop
            ' adds each ID to ListBox1 once. For example, IDs A, A, B give the list A, B.
            Dim plist As Object = New DataView(Form1.MusicDataSet.Tables("Table2"), "ID >='0'", "ID", DataViewRowState.CurrentRows)

            If plist.Count = 0 Then
            Else

                For x = 0 To plist.Count - 1
                    If Not plist.Item(x).Row("ID") = ps Then
                        Form1.ListBox1.Items.Add(plist.Item(x).Row("ID"))
                        ps = plist.Item(x).Row("ID")
                    End If

                Next x
            End If

            plist.Dispose()

            'check if backup mlg file exists
            Dim backupgenresname As String
            backupgenresname = d.FileName

            ' Swaps the last three characters for mlg and keeps the dot, so backup.mlp becomes
            ' backup.mlg, the partner file that Backup writes.
            backupgenresname = Microsoft.VisualBasic.Left(backupgenresname, backupgenresname.Length - 3)
            backupgenresname = backupgenresname & "mlg"
            ' Without a matching .mlg, the genre and favourites settings keep their current
            ' values.
            If My.Computer.FileSystem.FileExists(backupgenresname) Then
                'new mlg backup file exists
                Dim counter As Integer = 0
                ' Open the file.
                Dim strpathlist As New Specialized.StringCollection
                Dim strpathlistfavs As New Specialized.StringCollection
                Dim currentRow As String()
                Dim currentField As String

                ' The parser skips blank lines, so an empty genre line is counted here.
                If My.Computer.FileSystem.ReadAllText(backupgenresname).StartsWith(vbCrLf) Then counter = 1
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(backupgenresname)

                    MyReader.TextFieldType = FieldType.Delimited
                    MyReader.SetDelimiters("|")

                    While Not MyReader.EndOfData
                        currentRow = MyReader.ReadFields
                        counter += 1
                        ' Loop through the fields in the row.
                        For Each currentField In currentRow

                            If counter = 1 Then
                                strpathlist.Add(String.Format("{0}", currentField))
                            End If
                            If counter = 2 Then
                                strpathlistfavs.Add(String.Format("{0}", currentField))
                            End If

                        Next

                    End While
                End Using
                '==================================================
                Try
                    'settings
                    My.Settings.Item("mygenres") = strpathlist
                    ' If the file has no favourites line, strpathlistfavs stays empty, so
                    ' favourites are cleared rather than kept.
                    My.Settings.Item("favList") = strpathlistfavs
                    My.Settings.Save()
                Catch ex As Exception
                    MsgBox(settingsmessage, MsgBoxStyle.Critical, "Error updating user settings...")
                End Try

            End If

            answer = MessageBox.Show("MP3 Library Player restored successfully." & vbCrLf & vbCrLf & "Now would you like to check that the restored track filenames and paths exist on disk (recommended)?", "Restore successful...", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Choosing Yes opens the check form and then closes this one.
            If answer = vbYes Then
                check.Show()
                Me.Close()
                Exit Sub
            End If

            Me.Close()

        Catch ex As Exception
            ' A failed copy or reload ends here and shows the exception's message. The form stays
            ' open so the user can try again.
            d.Dispose()
            MessageBox.Show("A problem has occured restoring database!" & vbCrLf & vbCrLf & ex.Message, "Restore Error...", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes a backup pair: whichever of the .mlp or .mlg is picked, every existing file with
    ''' that base name and either extension is removed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'delete library backup files

        Dim strExtension As String

        Dim d As New OpenFileDialog

        If My.Settings.lastbackupfolder = "" Then
            d.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Else
            d.InitialDirectory = My.Settings.lastbackupfolder
        End If

        d.Filter = "MP3 Library Player backup files |*.mlp;*.mlp; |Library (*.mlp)|*.mlp|Genres (*.mpg)|*.mlg"
        d.FilterIndex = 1
        d.Title = "Select MP3 Library Player backup to delete..."
        d.FileName = ""
        d.Multiselect = False
        d.ShowDialog()

        If d.FileName = "" Then
            Exit Sub
        End If

        ' Refuses the live database if its path under the base directory is picked directly.
        If d.FileName = System.AppDomain.CurrentDomain.BaseDirectory & "music.mdb" Then
            MessageBox.Show("You must not delete the current database, only backup copies!", "Backup delete cancelled...", MessageBoxButtons.OK)
            Exit Sub
        End If

        strExtension = System.IO.Path.GetExtension(d.FileName)
        strExtension = LCase(strExtension)

        If strExtension <> ".mlp" And strExtension <> ".mlg" Then
            MsgBox("Selected file is Not an MP3 Library Player backup file!", MsgBoxStyle.Information, "Incorrect file type...")
            Exit Sub
        End If

        Try

            ' Dropping the last three characters leaves the base name with its dot. For example,
            ' x.mlg gives x., and each extension is appended to that.
            Dim backupgenresname As String = Microsoft.VisualBasic.Left(d.FileName, d.FileName.Length - 3)
            backupgenresname = Microsoft.VisualBasic.Left(d.FileName, d.FileName.Length - 3)
            Dim strbackup As String = backupgenresname & "mlp"
            Dim strbackupmlg As String = backupgenresname & "mlg"

            ' Each file of the pair that exists is deleted, so a missing partner stops neither.
            If IO.File.Exists(strbackup) Then My.Computer.FileSystem.DeleteFile(strbackup)
            If IO.File.Exists(strbackupmlg) Then My.Computer.FileSystem.DeleteFile(strbackupmlg)

            MessageBox.Show("Library backup delete successful.", "Delete successful", MessageBoxButtons.OK)

            d.Dispose()
        Catch ex As Exception

            MessageBox.Show("A problem has occured deleting library backup!" & vbCrLf & vbCrLf & ex.Message, "Backup delete error...", MessageBoxButtons.OK)
            d.Dispose()

        End Try

    End Sub

End Class
