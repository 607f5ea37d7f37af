Public Class FilterTests

    <Fact>
    Public Sub HeaderFilterNarrowsTheGridAndRefreshRemovesIt()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   main.MusicDataSet.Table1.Rows(0)("genre") = "Rock"
                   Dim genre = TryCast(main.DataGridView1.Columns("GenreDataGridViewTextBoxColumn").HeaderCell, DataGridViewAutoFilterColumnHeaderCell)
                   Assert.NotNull(genre)
                   Assert.Null(TryCast(main.DataGridView1.Columns("TitleDataGridViewTextBoxColumn").HeaderCell, DataGridViewAutoFilterColumnHeaderCell))
                   genre.ApplyFilter("Pop")
                   Assert.Equal(2, main.DataGridView1.RowCount)
                   Assert.Equal("Filter: 2 of 3 records", Global.mp3player.Module1.FilterText)

                   Dim year = DirectCast(main.DataGridView1.Columns("YearDataGridViewTextBoxColumn").HeaderCell, DataGridViewAutoFilterColumnHeaderCell)
                   year.ApplyFilter("1975")
                   Assert.Equal(0, main.DataGridView1.RowCount)
                   year.ApplyFilter(Nothing)
                   Assert.Equal(2, main.DataGridView1.RowCount)

                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(3, main.DataGridView1.RowCount)
                   Assert.Equal("", Global.mp3player.Module1.FilterText)
               End Sub)
    End Sub
End Class
