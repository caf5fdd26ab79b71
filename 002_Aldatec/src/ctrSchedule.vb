Imports Aldatec.Library.DAL

''' <summary>
''' The schedule view: one row per asset of the chosen asset types, one column per period of the
''' date range, each cell coloured by the jobs and PM alerts (ProcSchedule) that fall in it.
''' </summary>
Public Class ctrSchedule

    ''' <summary>
    ''' Raised on the UI thread once InitMe's rows are shown, or its fetch failed.
    ''' </summary>
    Public Event DataFetchCompleted()

    ''' <summary>
    ''' Days one column covers.
    ''' </summary>
    Public Property DefaultPeriod As Integer = 1

    ''' <summary>
    ''' value: the MachineIDs joined with commas. The rows are fetched off the UI thread once the
    ''' control is on screen.
    ''' </summary>
    Public Sub InitMe(ByVal value As String, ByVal from As Date, ByVal [to] As Date)
        Dim fetch = Task.Run(Function() Schedule.SelectAllSchedule(value, from.Date, [to].Date))
        If IsHandleCreated Then
            fetch.ContinueWith(Sub(t) BeginInvoke(New Action(Sub() ShowData(t, from.Date, [to].Date))))
        Else
            ShowData(fetch, from.Date, [to].Date)
        End If
    End Sub

    Private Sub ShowData(ByVal fetch As Task(Of DataSet), ByVal from As Date, ByVal [to] As Date)
        Try
            Dim period As Integer = Math.Max(1, DefaultPeriod)
            gridSchedule.Rows.Clear()
            gridSchedule.Columns.Clear()
            gridSchedule.Columns.Add("MachineName", "Asset Type")
            gridSchedule.Columns.Add("AssetID", "Asset")
            Dim d As Date = from
            While d <= [to]
                Dim col As New DataGridViewTextBoxColumn With {.HeaderText = d.ToString("ddd dd/MM"), .Tag = d, .Width = 70}
                gridSchedule.Columns.Add(col)
                d = d.AddDays(period)
            End While

            ' The rows come ordered by asset type and asset, so each asset's row is made once.
            Dim assetRows As New Dictionary(Of Long, DataGridViewRow)
            For Each item As DataRow In fetch.Result.Tables(0).Rows
                Dim row As DataGridViewRow = Nothing
                If Not assetRows.TryGetValue(CLng(item("IDAsset")), row) Then
                    row = gridSchedule.Rows(gridSchedule.Rows.Add(item("MachineName"), item("AssetID")))
                    row.Tag = CLng(item("IDAsset"))
                    assetRows.Add(CLng(item("IDAsset")), row)
                End If
                For c As Integer = 2 To gridSchedule.Columns.Count - 1
                    Dim colFrom As Date = CDate(gridSchedule.Columns(c).Tag)
                    If CDate(item("StartDate")) < colFrom.AddDays(period) AndAlso CDate(item("FinishDate")) >= colFrom Then
                        Dim cell = row.Cells(c)
                        ' A cell keeps the colour of its first item; the tooltip lists them all.
                        If cell.Tag Is Nothing Then
                            cell.Tag = New List(Of String)
                            cell.Style.BackColor = Color.FromName(item("color").ToString)
                        End If
                        If Not CType(cell.Tag, List(Of String)).Contains(item("color").ToString) Then CType(cell.Tag, List(Of String)).Add(item("color").ToString)
                        cell.Value = If(cell.Value Is Nothing, "", cell.Value & " ") & item("ItemType").ToString
                    End If
                Next
            Next
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(If(ex.InnerException, ex).Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            RaiseEvent DataFetchCompleted()
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip of a cell (what the asset has that day) is read when the mouse first enters it.
    ''' </summary>
    Private Sub gridSchedule_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridSchedule.CellMouseEnter
        Try
            If e.RowIndex < 0 OrElse e.ColumnIndex < 2 Then Return
            Dim cell = gridSchedule.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim colors = TryCast(cell.Tag, List(Of String))
            If colors Is Nothing OrElse cell.ToolTipText <> "" Then Return
            Dim tips As New List(Of String)
            For Each color As String In colors
                tips.Add(Schedule.getToolTip(color, CInt(gridSchedule.Rows(e.RowIndex).Tag), CDate(gridSchedule.Columns(e.ColumnIndex).Tag)))
            Next
            cell.ToolTipText = String.Join(vbCrLf, tips.Where(Function(t) t <> ""))
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Print()
        Dim ps As New DevExpress.XtraPrinting.PrintingSystem()
        Dim pcl As New DevExpress.XtraPrinting.PrintableComponentLink(ps)
        pcl.Component = gridSchedule
        pcl.Landscape = True
        pcl.CreateDocument()
        ps.PreviewFormEx.ShowDialog(Me)
    End Sub

End Class
