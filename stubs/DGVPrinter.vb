' Stand-in for the DGVPrinter helper class (DGVPrinterHelper), which no registry here serves: it lays
' out a grid's visible columns and rows with the settings below into a PrintDocument and shows it
' in a PrintPreviewDialog.
Imports System.Drawing.Printing

Namespace Global.DGVPrinterHelper

    Public Class DGVPrinter
        Public Title As String = ""
        Public Subtitle As String = ""
        Public Footer As String = ""
        Public TitleFont As New Font("Tahoma", 12, FontStyle.Bold)
        Public SubTitleFont As New Font("Tahoma", 10)
        Public FooterFont As New Font("Tahoma", 10)
        Public SubTitleSpacing As Single
        Public FooterSpacing As Single
        Public FooterAlignment As StringAlignment = StringAlignment.Center
        Public HeaderCellAlignment As StringAlignment = StringAlignment.Near
        Public PageNumbers As Boolean = True
        Public PageNumberInHeader As Boolean
        ''' <summary>
        ''' Nothing reads this setting, so columns keep their given widths, while DGVPrinter scales
        ''' them to fill the page width when it is set.
        ''' </summary>
        Public PorportionalColumns As Boolean
        Public PrintColumnHeaders As Boolean
        Public PreviewDialogIcon As Icon
        Public ReadOnly ColumnWidths As New Dictionary(Of String, Single)
        Public ReadOnly ColumnStyles As New Dictionary(Of String, DataGridViewCellStyle)
        Public ReadOnly PrintSettings As New PrinterSettings
        Public ReadOnly PageSettings As New PageSettings(PrintSettings)

        Private columns As List(Of DataGridViewColumn)
        Private rows As List(Of DataGridViewRow)
        Private nextRow, page As Integer

        Public Sub PrintPreviewDataGridView(ByVal dgv As DataGridView)
            columns = dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso Width(c) > 0).OrderBy(Function(c) c.DisplayIndex).ToList()
            rows = dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible AndAlso Not r.IsNewRow).ToList()
            Using document As New PrintDocument
                document.DocumentName = Title
                document.PrinterSettings = PrintSettings
                document.DefaultPageSettings = PageSettings
                AddHandler document.BeginPrint, Sub()
                                                  nextRow = 0
                                                  page = 0
                                              End Sub
                AddHandler document.PrintPage, AddressOf PrintPage
                Using preview As New PrintPreviewDialog
                    preview.Document = document
                    If PreviewDialogIcon IsNot Nothing Then preview.Icon = PreviewDialogIcon
                    preview.ShowDialog()
                End Using
            End Using
        End Sub

        ''' <summary>The width given for the column; its own width where none, or none above zero, is given.</summary>
        Private Function Width(ByVal column As DataGridViewColumn) As Single
            Dim w As Single
            Return If(ColumnWidths.TryGetValue(column.Name, w) AndAlso w > 0, w, column.Width)
        End Function

        Private Function Style(ByVal column As DataGridViewColumn) As DataGridViewCellStyle
            Dim s As DataGridViewCellStyle = Nothing
            Return If(ColumnStyles.TryGetValue(column.Name, s), s, column.InheritedStyle)
        End Function

        ''' <summary>Title and subtitle on the first page, then the column headers and as many rows
        ''' as fit on each page, with the footer and page number at its foot.</summary>
        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim y As Single = area.Top
            page += 1
            If page = 1 Then
                g.DrawString(Title, TitleFont, Brushes.Black, area.Left, y)
                y += TitleFont.GetHeight(g)
                If Subtitle <> "" Then
                    g.DrawString(Subtitle, SubTitleFont, Brushes.Black, area.Left, y)
                    y += SubTitleFont.GetHeight(g)
                End If
                y += SubTitleSpacing
            End If
            Dim x As Single
            If PrintColumnHeaders Then
                x = area.Left
                Using format As New StringFormat With {.Alignment = HeaderCellAlignment}
                    For Each column As DataGridViewColumn In columns
                        Dim cell As New RectangleF(x, y, Width(column), TitleFont.GetHeight(g))
                        g.DrawString(column.HeaderText, TitleFont, Brushes.Black, cell, format)
                        x += Width(column)
                    Next
                End Using
                y += TitleFont.GetHeight(g) + 2
            End If
            Dim bottom As Single = area.Bottom - FooterFont.GetHeight(g) - FooterSpacing
            While nextRow < rows.Count
                Dim rowHeight As Single = columns.Select(Function(c) Style(c).Font).Where(Function(f) f IsNot Nothing).Select(Function(f) f.GetHeight(g)).DefaultIfEmpty(12).Max() + 2
                If y + rowHeight > bottom Then Exit While
                x = area.Left
                For Each column As DataGridViewColumn In columns
                    Dim s As DataGridViewCellStyle = Style(column)
                    Dim value As Object = rows(nextRow).Cells(column.Index).FormattedValue
                    Dim right As Boolean = s.Alignment.ToString().EndsWith("Right")
                    Using brush As New SolidBrush(If(s.ForeColor.IsEmpty, Color.Black, s.ForeColor)), format As New StringFormat With {.Alignment = If(right, StringAlignment.Far, StringAlignment.Near), .Trimming = StringTrimming.EllipsisCharacter}
                        g.DrawString(If(value, "").ToString(), If(s.Font, SubTitleFont), brush, New RectangleF(x, y, Width(column), rowHeight), format)
                    End Using
                    x += Width(column)
                Next
                y += rowHeight
                nextRow += 1
            End While
            Using format As New StringFormat With {.Alignment = FooterAlignment}
                ' With PageNumberInHeader set, the page number is left off entirely here, while
                ' DGVPrinter prints it in the page header instead.
                Dim foot As String = Footer & If(PageNumbers AndAlso Not PageNumberInHeader, "   Page " & page, "")
                g.DrawString(foot, FooterFont, Brushes.Black, New RectangleF(area.Left, area.Bottom - FooterFont.GetHeight(g), area.Width, FooterFont.GetHeight(g) + 4), format)
            End Using
            e.HasMorePages = nextRow < rows.Count
        End Sub
    End Class

End Namespace
