Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI

Namespace Reporting

    ''' <summary>
    ''' The job list as the grid shows it: its visible columns in their order and its rows as
    ''' filtered and sorted, with their display texts, under the heading.
    ''' </summary>
    Public Class rptJobs
        Inherits XtraReport

        Public Sub New(heading As String, grid As GridControl)
            Landscape = True
            Margins = New System.Drawing.Printing.Margins(40, 40, 50, 50)
            Dim view = DirectCast(grid.MainView, ColumnView)
            Dim cols = view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            Dim data As New DataTable()
            For i = 0 To cols.Count - 1
                data.Columns.Add("c" & i)
            Next
            For h = 0 To view.RowCount - 1
                If view.IsDataRow(h) Then data.Rows.Add(cols.Select(Function(c) CObj(view.GetRowCellDisplayText(h, c))).ToArray())
            Next
            ReportLayout.BuildListing(Me, heading, $"{data.Rows.Count} job(s)", data, cols.Select(Function(c, i) $"c{i}|{c.GetCaption()}").ToList())
        End Sub
    End Class

End Namespace
