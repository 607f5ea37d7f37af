''' <summary>Edits the tag of the current track alone.</summary>
Public Class TagEdit2

    Protected Overrides Function Tracks() As List(Of DataGridViewRow)
        Dim grid As DataGridView = Form1.DataGridView1
        Return If(grid.CurrentCell Is Nothing, New List(Of DataGridViewRow), New List(Of DataGridViewRow) From {grid.Rows(grid.CurrentCell.RowIndex)})
    End Function
End Class
