Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Reporting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

''' <summary>
''' Lists the reports of the report groups (spReport2020) and runs the chosen one with the
''' parameters it takes, to preview, print or export to PDF.
''' </summary>
Public Class ReportsCenter

    ''' <summary>The parameters each report takes, by the Tag of their editors.</summary>
    Private Shared ReadOnly ReportParameters As New Dictionary(Of String, String) From {
        {"rpt_InventoryCostPerMonth", "month"}, {"rpt_StockTakeListing", ""},
        {"rpt_ServiceHistory", "from to assettype assets jobtype"}, {"rpt_JobListingByJobType", "from to jobtype detailed"},
        {"rpt_WorkInProgressReport", "from to"}, {"rpt_ActualCostsOfMaintenance", "from to jobtype assettype detailed"},
        {"rptAssetListingReport", "assettype"}, {"rptAssetHours", "assettype"}}

    ''' <summary>
    ''' The period defaults to the first of the current month up to today, so on the 17th it covers
    ''' days 1 to 17; ShowParameters runs last so the editors match the first focused report.
    ''' </summary>
    Private Sub ReportsCenter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dteFrom.EditValue = New Date(Today.Year, Today.Month, 1)
            dteTo.EditValue = Today
            dteMonth.EditValue = Today
            lueJobType.Properties.DataSource = JobType.getAll()
            lueAssetType.Properties.DataSource = Machine.getAll()
            gcReports.DataSource = ReportGroup.getReports()
            ShowParameters()
        Catch ex As Exception
            ' Any failure while filling the lists is shown, and loading stops at that step.
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private ReadOnly Property SelectedReport As DataRow
        Get
            ' Nothing when no data row is focused; each button handler checks for this before
            ' calling CreateReport.
            Return gvReports.GetDataRow(gvReports.FocusedRowHandle)
        End Get
    End Property

    ''' <summary>Enables the editors of the parameters the selected report takes.</summary>
    Private Sub ShowParameters()
        Dim r = SelectedReport
        Dim used As String = ""
        ' used stays "" for no row or for a name missing from ReportParameters; splitting "" gives
        ' one empty entry that matches no tag, so every tagged editor is disabled. For
        ' rpt_WorkInProgressReport only the editors tagged from and to stay enabled.
        If r IsNot Nothing Then ReportParameters.TryGetValue(r("ReportName").ToString, used)
        For Each c As Control In grpParameters.Controls
            ' Controls with no Tag are left as they are.
            If c.Tag IsNot Nothing Then c.Enabled = used.Split(" "c).Contains(c.Tag.ToString)
        Next
        ' The three buttons follow only whether a row is focused, not whether CreateReport knows
        ' its name.
        btnPreview.Enabled = r IsNot Nothing : btnPrint.Enabled = btnPreview.Enabled : btnExport.Enabled = btnPreview.Enabled
    End Sub

    Private Function IdOf(edit As LookUpEdit) As Integer
        ' An empty lookup gives 0, which the asset listing cases below turn into an empty id
        ' string.
        If edit.EditValue Is Nothing OrElse IsDBNull(edit.EditValue) Then Return 0
        Return CInt(edit.EditValue)
    End Function

    ''' <summary>The selected report, run through ReportExtended with its parameters.</summary>
    Private Function CreateReport() As XtraReport
        Dim r = SelectedReport
        Dim title = r("ReportVisualName").ToString.ToUpper
        ' Times are dropped, so only calendar days go to the queries and into the subtitle.
        Dim fromDate = CDate(dteFrom.EditValue).Date, toDate = CDate(dteTo.EditValue).Date
        Dim period = $"From {fromDate:d} to {toDate:d}"
        ' Shared job columns that several cases wrap with their own leading and trailing columns
        ' through Concat.
        Dim jobs = {"JobID|Job #", "DTSDate|Date|d", "TypeCode|Type", "Asset|Asset", "Description|Description", "StatusCode|Status"}
        Select Case r("ReportName").ToString
            Case "rpt_InventoryCostPerMonth"
                ' The whole date of the month editor is passed; only its month and year appear in
                ' the subtitle.
                Dim month = CDate(dteMonth.EditValue)
                Return New rptListing(title, month.ToString("MMMM yyyy"), ReportExtended.rpt_InventoryCostPerMonth(month),
                                      {"Code|Code", "Description|Description", "Quantity|Quantity|N2", "TotalCost|Total Cost|N2"})
            Case "rpt_StockTakeListing"
                ' The stock-take listing brings its own title and data and takes none of the
                ' parameters.
                Return New ctrStockTakeListing()
            Case "rpt_ServiceHistory"
                ' Columns are Asset Type, the six job columns, then labour and inventory cost:
                ' nine in all, in landscape.
                Return New rptListing(title, period, ReportExtended.rpt_ServiceHistory(fromDate, toDate, IdOf(lueAssetType), txtAssets.Text, IdOf(lueJobType)),
                                      {"MachineName|Asset Type"}.Concat(jobs).Concat({"LabourCost|Labour|N2", "InventoryCost|Inventory|N2"}).ToList(), True)
            Case "rpt_JobListingByJobType"
                Dim ds = ReportExtended.rpt_JobListingByJobType(fromDate, toDate, IdOf(lueJobType), chkDetailed.Checked)
                Dim report As New rptListing(title, period, ds.Tables(0), {"TypeDescription|Job Type"}.Concat(jobs).Concat({"SupplierName|Supplier"}).ToList(), True)
                ' A second table, when the query returns one, is added as an instructions list
                ' under the listing.
                If ds.Tables.Count > 1 Then ReportLayout.AddFixedList(report, "Instructions", ds.Tables(1), {"JobID|Job #", "SeqNo|Seq", "Description|Instruction"})
                Return report
            Case "rpt_WorkInProgressReport"
                Return New rptListing(title, period, ReportExtended.rpt_WorkInProgressReport(fromDate, toDate).Tables(0),
                                      jobs.Concat({"PriorityDescription|Priority", "LeadMechanic|Lead Mechanic"}).ToList(), True)
            Case "rpt_ActualCostsOfMaintenance"
                Dim data = ReportExtended.rpt_ActualCostsOfMaintenance(fromDate, toDate, IdOf(lueJobType), IdOf(lueAssetType), chkDetailed.Checked).Tables(0)
                Dim costs = {"LabourCost|Labour|N2", "InventoryCost|Inventory|N2", "TotalCost|Total|N2"}
                ' Detailed gives Asset Type, the six job columns and the three costs (10 columns);
                ' otherwise Asset Type, Asset and the job count come before the costs (6 columns).
                Return New rptListing(title, period, data, If(chkDetailed.Checked, {"MachineName|Asset Type"}.Concat(jobs),
                                      {"MachineName|Asset Type", "Asset|Asset", "NoOfJobs|Jobs"}).Concat(costs).ToList(), True)
            Case "rptAssetListingReport"
                ' No asset type passes "", the constructor's own default; otherwise the type id is
                ' passed as text.
                Return New ctlAssetListingReport(If(IdOf(lueAssetType) > 0, IdOf(lueAssetType).ToString, ""))
            Case "rptAssetHours"
                Return New rptListing(title, "", ReportExtended.rptAssetHoursReport(If(IdOf(lueAssetType) > 0, IdOf(lueAssetType).ToString, "")).Tables(0),
                                      {"MachineName|Asset Type", "AssetID|Asset", "MakeName|Make", "ModelName|Model", "Rego|Rego",
                                       "Reading|Reading|N0", "SecondReading|Second Reading|N0", "LastReadingDate|Last Read|d"})
        End Select
        ' Reached for any report name without a case; the button handlers show the message.
        Throw New NotSupportedException($"The report {r("ReportName")} can't be run.")
    End Function

    Private Sub gvReports_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvReports.FocusedRowChanged
        ShowParameters()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click, gvReports.DoubleClick
        Try
            ' Double-clicking a report previews it the same way as the button.
            If SelectedReport IsNot Nothing Then Call New ReportPrintTool(CreateReport()).ShowPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' Print opens the print dialog instead of the preview; the report is built the same
            ' way.
            If SelectedReport IsNot Nothing Then Call New ReportPrintTool(CreateReport()).PrintDialog()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Try
            If SelectedReport Is Nothing Then Return
            ' The report is built before the file is asked for, so a failing query shows its error
            ' with no dialog; an empty file name stops without exporting.
            Dim report = CreateReport()
            Dim fileName = ExportTo.GetFileName("*.pdf", "PDF document (*.pdf)|*.pdf")
            If fileName.Length = 0 Then Return
            report.ExportToPdf(fileName)
            ExportTo.OpenExportedFile(fileName)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
