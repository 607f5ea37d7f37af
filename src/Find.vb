''' <summary>Finds the next library track whose artist, title, album or file name holds the
''' text, from the current row on and round again from the top.</summary>
Public Class Find

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim grid As DataGridView = Form1.DataGridView1
        If TextBox1.Text = "" OrElse grid.RowCount = 0 Then Exit Sub
        Dim start As Integer = If(grid.CurrentCell Is Nothing, 0, grid.CurrentCell.RowIndex + 1)
        For n As Integer = 0 To grid.RowCount - 1
            Dim row As DataGridViewRow = grid.Rows((start + n) Mod grid.RowCount)
            For Each column As String In {"ArtistDataGridViewTextBoxColumn", "TitleDataGridViewTextBoxColumn", "AlbumDataGridViewTextBoxColumn", "FilenameDataGridViewTextBoxColumn"}
                If CStr(If(row.Cells(column).Value, "").ToString()).IndexOf(TextBox1.Text, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    grid.CurrentCell = row.Cells("ArtistDataGridViewTextBoxColumn")
                    Label2.Text = "Found at " & row.Index + 1 & " of " & grid.RowCount
                    Exit Sub
                End If
            Next
        Next
        Label2.Text = """" & TextBox1.Text & """ not found"
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
