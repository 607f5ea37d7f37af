''' <summary>
''' Edits the tags of the selected tracks: a field changed here is written into the file's tag
''' through TagLibSharp and into the library row of each track.
''' </summary>
Public Class TagEdit
    ''' <summary>
    ''' Fields, Boxes() and shown share one order, so index i names the same tag field, text box and
    ''' starting text in all three.
    ''' </summary>
    Private Shared ReadOnly Fields As String() = {"artist", "title", "album", "genre", "year", "comment"}
    ''' <summary>
    ''' Holds the values of the first row when the form loaded; it stays Nothing when no row was
    ''' selected, and Button1 then refuses to save.
    ''' </summary>
    Private shown As String()

    ''' <summary>The library rows whose tags are edited.</summary>
    Protected Overridable Function Tracks() As List(Of DataGridViewRow)
        ' Overridable so that TagEdit2 can give the current row alone; it is called again on save,
        ' so the rows may differ from those at load.
        Return Form1.DataGridView1.SelectedRows.Cast(Of DataGridViewRow)().ToList()
    End Function

    Private Function Boxes() As Control()
        Return {ArtistBox, TitleBox, AlbumBox, GenreBox, YearBox, CommentBox}
    End Function

    Private Function Cell(ByVal row As DataGridViewRow, ByVal field As String) As DataGridViewCell
        ' The column is found by its data property name; a field with no such column makes First
        ' throw.
        Dim column As DataGridViewColumn = Form1.DataGridView1.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = field)
        Return row.Cells(column.Index)
    End Function

    Private Sub TagEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GenreBox.Items.AddRange(TagLib.Genres.Audio)
        Dim rows As List(Of DataGridViewRow) = Tracks()
        If rows.Count = 0 Then Exit Sub
        ' A cell value of Nothing becomes an empty text.
        shown = Fields.Select(Function(f) If(Cell(rows(0), f).Value, "").ToString()).ToArray()
        For i As Integer = 0 To Fields.Length - 1
            Boxes()(i).Text = shown(i)
        Next
        Label7.Text = If(rows.Count = 1, rows(0).Cells("filepath").Value & rows(0).Cells("FilenameDataGridViewTextBoxColumn").Value, rows.Count & " tracks: the fields you change are written to all of them.")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rows As List(Of DataGridViewRow) = Tracks()
        If rows.Count = 0 OrElse shown Is Nothing Then
            MsgBox("Select the tracks to edit first.", MsgBoxStyle.Information, "No tracks selected...")
            Exit Sub
        End If
        ' Like "####" takes exactly four digits: 1999 passes, while 99 and 19a9 do not; an empty
        ' year is allowed.
        If YearBox.Text <> "" AndAlso Not (YearBox.Text Like "####") Then
            MsgBox("The year must have four digits.", MsgBoxStyle.Information, "Invalid year...")
            Exit Sub
        End If
        Dim failed As New List(Of String)
        For Each row As DataGridViewRow In rows
            Dim file As String = row.Cells("filepath").Value & row.Cells("FilenameDataGridViewTextBoxColumn").Value
            Try
                Using tagfile As TagLib.File = TagLib.File.Create(file)
                    For i As Integer = 0 To Fields.Length - 1
                        Dim value As String = Boxes()(i).Text
                        ' With several tracks, a field still as loaded is skipped, so each track
                        ' keeps its own value; with one track, every field is written.
                        If value = shown(i) AndAlso rows.Count > 1 Then Continue For
                        Select Case Fields(i)
                            Case "artist" : tagfile.Tag.Performers = {value}
                            Case "title" : tagfile.Tag.Title = value
                            Case "album" : tagfile.Tag.Album = value
                            Case "genre" : tagfile.Tag.Genres = {value}
                            ' Val reads the leading number, so an empty year is written as 0.
                            Case "year" : tagfile.Tag.Year = CUInt(Val(value))
                            Case "comment" : tagfile.Tag.Comment = value
                        End Select
                        ' The cell is set before Save, so a file whose save fails still shows the
                        ' new value in the grid.
                        Cell(row, Fields(i)).Value = value
                    Next
                    tagfile.Save()
                End Using
            Catch ex As Exception
                failed.Add(file)
            End Try
        Next
        ' The library is saved once, after all tracks, including the rows whose file failed.
        Form1.SaveLibrary()
        If failed.Count > 0 Then MsgBox("Unable to write the tag of:" & vbCrLf & String.Join(vbCrLf, failed), MsgBoxStyle.Exclamation, "Tag not saved...")
        Close()
    End Sub
End Class
