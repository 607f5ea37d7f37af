''' <summary>
''' Checks the main grid's column header filters through the drop-down that each header opens. One
''' filter narrows the rows and sets Module1.FilterText, two active filters make the tag editor
''' refuse with a message, choosing (All) lifts one filter, and the clear button lifts them all.
''' </summary>
Public Class FilterTests

    ''' <summary>Clicks the arrow of the column's header with the mouse and picks the value from
    ''' the drop-down that opens.</summary>
    Private Shared Sub PickFilter(ByVal main As Form1, ByVal column As String, ByVal value As String)
        Dim grid As DataGridView = main.DataGridView1
        ' Row index -1 is the header cell; the click lands 5 pixels in from its right edge, where
        ' the arrow is.
        Dim bounds As Rectangle = grid.GetCellDisplayRectangle(grid.Columns(column).Index, -1, False)
        Ui.Click(grid, bounds.Right - 5, bounds.Top + bounds.Height \ 2)
        Dim cell As Object = grid.Columns(column).HeaderCell
        ' The drop-down is held in a private field of the header cell and is read here by
        ' reflection.
        Dim menu As ContextMenuStrip = cell.GetType().GetField("menu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(cell)
        Assert.True(menu.Visible)
        Ui.CallPrivate(menu, "OnItemClicked", New ToolStripItemClickedEventArgs(menu.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = value)))
    End Sub

    <Fact>
    Public Sub HeaderFilterNarrowsTheGridAndTwoFiltersRefuseTheTagEditor()
        Ui.Run(Sub()
                   Dim main As Form1 = Program.StartWithTracks("a.mp3", "b.mp3", "c.mp3")
                   ' All the copies share one tag, so giving row 0 another genre leaves two of the
                   ' three rows as Pop.
                   main.MusicDataSet.Table1.Rows(0)("genre") = "Rock"
                   PickFilter(main, "GenreDataGridViewTextBoxColumn", "Pop")
                   Assert.Equal(2, main.DataGridView1.RowCount)
                   Assert.Equal("Filter: 2 of 3 records", Global.mp3player.Module1.FilterText)

                   PickFilter(main, "YearDataGridViewTextBoxColumn", "1974")
                   Ui.Dialogs.Clear()
                   Ui.CallPrivate(main, "ToolStripButton8_Click", Nothing, EventArgs.Empty)
                   Assert.Contains(Ui.Dialogs, Function(d) d.StartsWith("Multiple column header filters"))
                   PickFilter(main, "YearDataGridViewTextBoxColumn", "(All)")
                   Assert.Equal(2, main.DataGridView1.RowCount)

                   Ui.CallPrivate(main, "ToolStripButton18_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(3, main.DataGridView1.RowCount)
                   Assert.Equal("", Global.mp3player.Module1.FilterText)
               End Sub)
    End Sub
End Class
