' Stand-in for the DataGridViewAutoFilter library's header cell, which no registry here serves: a
' column header with a drop-down of the column's distinct values that filters the grid's
' BindingSource.

Public Class DataGridViewAutoFilterColumnHeaderCell
    Inherits DataGridViewColumnHeaderCell

    Private Const ButtonWidth As Integer = 14
    ''' <summary>The value shown, as text; Nothing shows all rows.</summary>
    Private selected As String
    ''' <summary>The drop-down of the column's values.</summary>
    Private menu As ContextMenuStrip

    Public Sub New(Optional ByVal oldHeaderCell As DataGridViewColumnHeaderCell = Nothing)
        If oldHeaderCell Is Nothing Then Exit Sub
        ContextMenuStrip = oldHeaderCell.ContextMenuStrip
        ToolTipText = oldHeaderCell.ToolTipText
        Value = oldHeaderCell.Value
        If oldHeaderCell.HasStyle Then Style = oldHeaderCell.Style
    End Sub

    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal dataGridViewElementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        Dim x As Integer = cellBounds.Right - ButtonWidth + 3
        Dim y As Integer = cellBounds.Top + cellBounds.Height \ 2 - 2
        graphics.FillPolygon(If(selected Is Nothing, Brushes.Black, Brushes.Blue), {New Point(x, y), New Point(x + 8, y), New Point(x + 4, y + 4)})
    End Sub

    ''' <summary>Listens to the grid's header clicks: Mono's grid does not call a header cell's own
    ''' mouse handlers.</summary>
    Protected Overrides Sub OnDataGridViewChanged()
        MyBase.OnDataGridViewChanged()
        If DataGridView IsNot Nothing Then AddHandler DataGridView.ColumnHeaderMouseClick, AddressOf HeaderClicked
    End Sub

    ''' <summary>A left click on this header's arrow drops down the column's values.</summary>
    Private Sub HeaderClicked(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If DirectCast(sender, DataGridView).Columns(e.ColumnIndex).HeaderCell IsNot Me Then Exit Sub
        Dim bounds As Rectangle = DataGridView.GetCellDisplayRectangle(ColumnIndex, -1, False)
        If e.Button <> MouseButtons.Left OrElse e.X < bounds.Width - ButtonWidth Then Exit Sub
        menu = New ContextMenuStrip
        menu.Items.Add("(All)").Tag = Nothing
        For Each text As String In DistinctValues()
            menu.Items.Add(If(text = "", "(Blanks)", text)).Tag = text
        Next
        AddHandler menu.ItemClicked, Sub(s, a) ApplyFilter(CStr(a.ClickedItem.Tag))
        menu.Show(DataGridView, bounds.Left + bounds.Width - ButtonWidth, bounds.Bottom)
    End Sub

    Private Function View() As DataView
        Dim source As BindingSource = TryCast(DataGridView.DataSource, BindingSource)
        Return If(source Is Nothing, Nothing, TryCast(source.List, DataView))
    End Function

    Private Function DistinctValues() As List(Of String)
        Dim rows As DataView = View()
        If rows Is Nothing Then Return New List(Of String)
        Return rows.Table.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) If(r(OwningColumn.DataPropertyName), "").ToString()).Distinct().OrderBy(Function(t) t).ToList()
    End Function

    ''' <summary>Shows only the rows whose value is the chosen one, together with the other
    ''' columns' chosen values; Nothing shows all.</summary>
    Private Sub ApplyFilter(ByVal text As String)
        selected = text
        Dim parts As New List(Of String)
        For Each column As DataGridViewColumn In DataGridView.Columns
            Dim cell As DataGridViewAutoFilterColumnHeaderCell = TryCast(column.HeaderCell, DataGridViewAutoFilterColumnHeaderCell)
            If cell Is Nothing OrElse cell.selected Is Nothing Then Continue For
            Dim name As String = "[" & column.DataPropertyName & "]"
            parts.Add(If(cell.selected = "", name & " IS NULL OR Convert(" & name & ", 'System.String') = ''", "Convert(" & name & ", 'System.String') = '" & cell.selected.Replace("'", "''") & "'"))
        Next
        Dim source As BindingSource = DirectCast(DataGridView.DataSource, BindingSource)
        source.Filter = String.Join(" AND ", parts.Select(Function(p) "(" & p & ")"))
        ColumnsFilteredCount = parts.Count
        BindingDone(DataGridView)
    End Sub

    ''' <summary>Raises the grid's DataBindingComplete for the changed filter, which Mono's grid
    ''' does not raise by itself, so that its handlers can read GetFilterStatus.</summary>
    Private Shared Sub BindingDone(ByVal grid As DataGridView)
        grid.Invalidate()
        grid.GetType().GetMethod("OnDataBindingComplete", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New DataGridViewBindingCompleteEventArgs(ComponentModel.ListChangedType.Reset)})
    End Sub

    ''' <summary>Says how many of the table's rows the filter shows; "" when no filter is on.</summary>
    Public Shared Function GetFilterStatus(ByVal dataGridView As DataGridView) As String
        Dim source As BindingSource = TryCast(dataGridView.DataSource, BindingSource)
        If source Is Nothing OrElse String.IsNullOrEmpty(source.Filter) Then Return ""
        Dim rows As DataView = TryCast(source.List, DataView)
        Dim total As Integer = If(rows Is Nothing, source.Count, rows.Table.Rows.Cast(Of DataRow)().Count(Function(r) r.RowState <> DataRowState.Deleted))
        Return "Filter: " & source.Count & " of " & total & " records"
    End Function

    Public Shared Sub RemoveFilter(ByVal dataGridView As DataGridView)
        Dim source As BindingSource = TryCast(dataGridView.DataSource, BindingSource)
        If source Is Nothing Then Exit Sub
        For Each column As DataGridViewColumn In dataGridView.Columns
            Dim cell As DataGridViewAutoFilterColumnHeaderCell = TryCast(column.HeaderCell, DataGridViewAutoFilterColumnHeaderCell)
            If cell IsNot Nothing Then cell.selected = Nothing
        Next
        source.RemoveFilter()
        ColumnsFilteredCount = 0
        BindingDone(dataGridView)
    End Sub
End Class
