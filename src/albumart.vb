''' <summary>Shows the cover picture of the current track and sets or removes it, in the file
''' through TagLibSharp and in the library's cover column.</summary>
Public Class albumart

    Private Function Row() As DataGridViewRow
        Dim grid As DataGridView = Form1.DataGridView1
        ' CurrentCell must be set, or this throws; every method goes through here, so each call
        ' follows whichever row is current at that moment.
        Return grid.Rows(grid.CurrentCell.RowIndex)
    End Function

    Private Function TrackFile() As String
        Return Row().Cells("filepath").Value & Row().Cells("FilenameDataGridViewTextBoxColumn").Value
    End Function

    Private Sub albumart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowCover()
    End Sub

    Private Sub ShowCover()
        ' Both are reset first, so a file without a cover, or one that cannot be read, never shows
        ' the previous cover.
        PictureBox1.Image = Nothing
        Label1.Text = "No cover"
        Try
            Using tagfile As TagLib.File = TagLib.File.Create(TrackFile())
                ' Only the first picture is shown, and only when it holds data.
                If tagfile.Tag.Pictures.Length > 0 AndAlso tagfile.Tag.Pictures(0).Data.Count > 0 Then
                    ' The memory stream is left open, as GDI+ needs it for as long as the image
                    ' lives.
                    PictureBox1.Image = Image.FromStream(New IO.MemoryStream(tagfile.Tag.Pictures(0).Data.Data))
                    Label1.Text = PictureBox1.Image.Width & " x " & PictureBox1.Image.Height
                End If
            End Using
        Catch ex As Exception
            Label1.Text = "Unable to read " & TrackFile()
        End Try
    End Sub

    ''' <summary>Puts the pictures given (none removes the cover) into the file.</summary>
    Private Sub SetCover(ByVal pictures As TagLib.IPicture())
        Try
            Using tagfile As TagLib.File = TagLib.File.Create(TrackFile())
                tagfile.Tag.Pictures = pictures
                tagfile.Save()
            End Using
            ' The cover column becomes true when pictures were set and false when none were; it is
            ' reached only after the file saved.
            Row().Cells("cover").Value = pictures.Length > 0
            Form1.SaveLibrary()
        Catch ex As Exception
            MsgBox("Unable to write the cover of " & TrackFile(), MsgBoxStyle.Exclamation, "Cover not saved...")
        End Try
        ' The cover is reread from the file, so the form shows what was actually written, even
        ' after a failure.
        ShowCover()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using d As New OpenFileDialog With {.Filter = "Pictures (*.jpg;*.png)|*.jpg;*.jpeg;*.png", .Title = "Choose the cover picture"}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            SetCover({New TagLib.Picture(d.FileName) With {.Type = TagLib.PictureType.FrontCover}})
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        SetCover(New TagLib.IPicture() {})
    End Sub
End Class
