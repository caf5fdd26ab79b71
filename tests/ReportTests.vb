Imports System.IO
Imports Microsoft.ApplicationBlocks.Data

' Helpers of the report and import tests: rows made with SQL, the text of a PDF.
Friend NotInheritable Class RK

    ''' <summary>A job of a new asset with one instruction; returns its id.</summary>
    Public Shared Function NewJob(description As String) As Integer
        ' Adds an asset whose AssetID is "A-" plus the description, with Rego cut to its first 20
        ' characters. For "Worksheet pump" both are "A-Worksheet pump", which is 16 characters.
        ' LAST_INSERT_ID gives the new row's key, which the job below uses as its IDAsset.
        Dim asset = FormAccess.Scalar("INSERT INTO Asset (AssetID, Rego) VALUES (@p0, LEFT(@p0, 20)); SELECT LAST_INSERT_ID()", "A-" & description)
        ' Adds the job with status 2 and priority 1, and both dates set to the database's NOW().
        ' The description is the text the report tests later look for in the PDF output.
        Dim id = CInt(FormAccess.Scalar("INSERT INTO Job (IDAsset, JobStatusID, JobPriorityID, Description, DTSDate, DateAdded) VALUES (@p0, 2, 1, @p1, NOW(), NOW()); SELECT LAST_INSERT_ID()", asset, description))
        ' Adds a single instruction with SeqNo 1. The worksheet test asserts "Check Worksheet
        ' belt", so this "Check " prefix must stay in step with it.
        FormAccess.Scalar("INSERT INTO JobInstruction (JobID, SeqNo, Description) VALUES (@p0, 1, @p1)", id, "Check " & description)
        ' Only the job id comes back; the asset and instruction keys are dropped.
        Return id
    End Function

    ''' <summary>
    ''' Runs the pdftotext tool with "-" as its output, so the text goes to standard output and is
    ''' read whole. pdftotext must be on PATH, and the path is quoted so that spaces in it do no
    ''' harm.
    ''' </summary>
    Public Shared Function PdfText(path As String) As String
        ' UseShellExecute must be False for standard output to be redirected.
        Dim psi As New ProcessStartInfo("pdftotext", $"""{path}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

End Class

' Printing, reports, export and the query analyser.
Public Class ReportTests
    Inherits FormAccess

    Public Sub New()
        ' xUnit makes a new instance for each test, so every test points the data layer at the
        ' test database before it runs.
        TestDatabase.UseTestDatabase()
    End Sub

    <Fact>
    Public Sub WorksheetsMergeIntoOnePdfWithAndWithoutTemplate()
        ' Two jobs, so that the merge of several worksheets into one file is checked.
        Dim j1 = RK.NewJob("Worksheet pump"), j2 = RK.NewJob("Worksheet belt")
        ' GetUninitializedObject makes the main form without running its constructor, so no
        ' controls are built. The type is found by name in the assembly of QueryAnalyzerForm.
        Dim main = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Aldatec.QueryAnalyzerForm).Assembly.GetType("Aldatec.AldatecMain"))
        ' The result is taken as the path of the merged PDF.
        Dim merged = CStr(Run(main, "GenerateWorksheet", New List(Of Integer) From {j1, j2}, Nothing, Nothing))
        Dim shown = RK.PdfText(merged)
        ' With no template, each job gets the built-in "WORKSHEET - JOB #" heading. The first
        ' job's heading and the second job's instruction in one text show that both jobs landed in
        ' one file.
        Assert.Contains("WORKSHEET - JOB #" & j1, shown)
        Assert.Contains("Check Worksheet belt", shown)

        ' A minimal RTF with [JOBID] and [JOBDESCRIPTION] markers. The asserts expect these to be
        ' filled in per job: for j1 = 42 the text reads "Job 42: Worksheet pump".
        Dim rtf = "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 Job [JOBID]: [JOBDESCRIPTION]\par}"
        ' The template is stored as ASCII bytes under the name "Sheet.rtf", and the next
        ' GenerateWorksheet call uses it.
        SystemSettingsExtended.saveSystemExtended_WorksheetTemplate(Text.Encoding.ASCII.GetBytes(rtf), "Sheet.rtf")
        Try
            merged = CStr(Run(main, "GenerateWorksheet", New List(Of Integer) From {j1, j2}, Nothing, Nothing))
            shown = RK.PdfText(merged)
            Assert.Contains($"Job {j1}: Worksheet pump", shown)
            Assert.Contains($"Job {j2}: Worksheet belt", shown)
        Finally
            ' Clears the template even when an assert fails, so later tests get the built-in
            ' layout again.
            SystemSettingsExtended.saveSystemExtended_WorksheetTemplate(Nothing, "")
        End Try
    End Sub

    <Fact>
    Public Sub PrintWorksheetOfTwoJobsOpensTheMergedPdf()
        LoginAsAdministrator()
        TestDatabase.EnsureUserSettings()
        Dim j1 = RK.NewJob("Opened pump"), j2 = RK.NewJob("Opened belt")
        ' A stand-in xdg-open, first on PATH, writes down the file it is given.
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim opened = Path.Combine(bin, "opened.txt"), oldPath = Environment.GetEnvironmentVariable("PATH")
        ' The script is written with LF line ends so the shell reads the "#!/bin/sh" line. It
        ' prints its first argument, without a newline, into opened.txt.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), $"#!/bin/sh{vbLf}printf %s ""$1"" > '{opened}'{vbLf}")
        ' The script is made executable, and the test waits for that before PATH is changed.
        Process.Start("chmod", $"+x ""{bin}/xdg-open""").WaitForExit()
        ' The new folder goes first on PATH, with ":" as the separator, so the script is found
        ' before any system xdg-open. oldPath is kept so it can be restored.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        ' Collects the title of any form shown while printing; the test expects none.
        Dim boxes As New List(Of String)
        Try
            Using main As New AldatecMain()
                Run(main, "LoadSettings")
                Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
                ' Polls the grid until both new jobs are loaded, as the layout load may fill it
                ' later.
                WaitForRows(main.CurrentGrid, Function(t) t.Select($"JobID in ({j1}, {j2})").Length = 2)
                Dim view = CType(main.CurrentGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
                ' The selection is cleared first, so the print command sees exactly the two rows
                ' selected next.
                view.ClearSelection()
                view.SelectRow(view.LocateByValue("JobId", j1))
                view.SelectRow(view.LocateByValue("JobId", j2))
                ' Any form shown during the print has its title recorded and is closed with OK, so
                ' no dialog can block the test.
                Using OnDialog(Of Form)(Sub(f)
                                            boxes.Add(f.Text)
                                            f.DialogResult = DialogResult.OK
                                        End Sub)
                    Run(main, "cmdPrintWorkSheet_ItemClick", Nothing, Nothing)
                End Using
            End Using
            ' The opening runs in a separate process, so the file may appear late. This waits up
            ' to 50 times 100 ms, about five seconds, and stops as soon as the file exists.
            For i = 1 To 50
                If File.Exists(opened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            ' PATH is restored even when the print or the wait throws.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Assert.Empty(boxes)
        ' opened.txt holds the path that was passed to xdg-open. Both headings in that one PDF
        ' show the print merged the two jobs.
        Dim shown = RK.PdfText(File.ReadAllText(opened))
        Assert.Contains("WORKSHEET - JOB #" & j1, shown)
        Assert.Contains("WORKSHEET - JOB #" & j2, shown)
    End Sub

    <Fact>
    Public Sub JobDetailsOfTwoJobsArePreviewedTogether()
        Dim ids As New List(Of Integer) From {RK.NewJob("Details one"), RK.NewJob("Details two")}
        ' printOutSide opens a form titled "Print Preview". Last takes the newest one in case an
        ' earlier preview is still open.
        Aldatec.Reporting.ctlJobDetails.printOutSide(ids)
        Dim preview = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text = "Print Preview")
        ' Lets pending window messages run so the preview has added its pages before they are
        ' counted.
        Application.DoEvents()
        ' The test counts the children of the preview's one FlowLayoutPanel as pages, so 2 means
        ' one page for each job.
        Dim pages = preview.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.Count
        ' Closed before the assert, so a wrong count does not leave the form open.
        preview.Close()
        Assert.Equal(2, pages)
    End Sub

    ''' <summary>
    ''' Adds a job, then builds a grid bound to every row of JobListRow, not only the new job. The
    ''' print and export tests below use it.
    ''' </summary>
    Private Function JobGrid(description As String) As DevExpress.XtraGrid.GridControl
        RK.NewJob(description)
        Dim grid As New DevExpress.XtraGrid.GridControl()
        Dim view As New DevExpress.XtraGrid.Views.Grid.GridView(grid)
        grid.MainView = view
        grid.DataSource = SqlHelper.ExecuteDataset(TestDatabase.ConnectionString, CommandType.Text, "select JobID, Description from JobListRow").Tables(0)
        ' Without PopulateColumns the view has no columns, and nothing would be printed or
        ' exported.
        view.PopulateColumns()
        Return grid
    End Function

    <Fact>
    Public Sub JobListIsPrintedWithTheTabHeading()
        ' The report gets a heading text and the grid; both the heading and the job's description
        ' are expected in the PDF.
        Dim report As New Aldatec.Reporting.rptJobs("OPEN JOBS", JobGrid("Listed job"))
        ' GetTempFileName creates an empty file; appending ".pdf" gives a new name beside it for
        ' the export.
        Dim out = Path.GetTempFileName() & ".pdf"
        report.ExportToPdf(out)
        Dim shown = RK.PdfText(out)
        Assert.Contains("OPEN JOBS", shown)
        Assert.Contains("Listed job", shown)
    End Sub

    <Fact>
    Public Sub JobGridIsExportedToText()
        Dim export As New GridExport(JobGrid("Exported job").MainView)
        Dim out = Path.GetTempFileName()
        ' Exports the grid's main view as text into the temporary file.
        Run(export, "ExportToCore", out, "txt")
        Assert.Contains("Exported job", File.ReadAllText(out))
    End Sub

    <Fact>
    Public Sub StockTakeListingListsTheStock()
        ' The item and the store are both active, with 7 in stock in bin B-12, which gives the
        ' listing a row to show.
        Dim item = Scalar("INSERT INTO InventoryItem (Code, Description, Active) VALUES ('STK-1', 'Counted filter', 1); SELECT LAST_INSERT_ID()")
        Dim store = Scalar("INSERT INTO Store (StoreCode, Active) VALUES ('MAIN', 1); SELECT LAST_INSERT_ID()")
        Scalar("INSERT INTO InvStock (InventoryItemID, StoreID, StockQuantity, BinLocation) VALUES (@p0, @p1, 7, 'B-12')", item, store)
        Dim out = Path.GetTempFileName() & ".pdf"
        ' Call lets the new report be used in one statement without a variable.
        Call New Aldatec.Reporting.ctrStockTakeListing().ExportToPdf(out)
        Dim shown = RK.PdfText(out)
        Assert.Contains("STOCK TAKE LISTING", shown)
        Assert.Contains("Counted filter", shown)
    End Sub

    <Fact>
    Public Sub ReportsCenterRunsTheChosenReport()
        ' A job whose description the work-in-progress report should contain.
        RK.NewJob("CentreWIP")
        Dim f As New Aldatec.ReportsCenter()
        ' The load handler is run directly, because the form is never shown.
        Run(f, "ReportsCenter_Load", f, EventArgs.Empty)
        Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "_gvReports")
        ' Ties the test to exactly eight listed reports.
        Assert.Equal(8, view.RowCount)
        ' Focusing this report's row selects it, and the assert shows the month picker is disabled
        ' for it.
        view.FocusedRowHandle = view.LocateByValue("ReportName", "rpt_WorkInProgressReport")
        Assert.False(Ctl(Of Control)(f, "_dteMonth").Enabled)
        Dim out = Path.GetTempFileName() & ".pdf"
        ' CreateReport builds the report of the focused row, which is exported and read back as
        ' text.
        DirectCast(Run(f, "CreateReport"), DevExpress.XtraReports.UI.XtraReport).ExportToPdf(out)
        Assert.Contains("CentreWIP", RK.PdfText(out))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub QueryScriptIsSavedInTheScriptsFolder()
        ' Kept so the Finally block can restore it.
        Dim before = GlobalApp.AttachmentLocation
        ' A new unique folder, so the Scripts folder starts empty and the file found later can
        ' only come from this save.
        GlobalApp.AttachmentLocation = Path.Combine(Path.GetTempPath(), "files-" & Guid.NewGuid().ToString("N"))
        Try
            Using f As New Aldatec.QueryAnalyzerForm()
                f.Show()
                Ctl(Of Control)(f, "_memoExecuteScript").Text = "select 1"
                ' Mono's own save dialog: the file name typed, then Save, and Yes to create the file.
                OnDialog(Of Form)(Sub(d)
                                      ' Reads a private FileDialog field by reflection from the
                                      ' dialog's "owner" member, to reach the name box and the
                                      ' Save button.
                                      Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Ctl(Of Object)(d, "owner"))
                                      part("fileNameComboBox").Text = "check.sql"
                                      ' Queued before the click, because the prompt to create the
                                      ' file appears while the click runs.
                                      Answer(DialogResult.Yes)
                                      part("openSaveButton").PerformClick()
                                  End Sub)
                Run(f, "btnSaveCommand_Click", f, EventArgs.Empty)
            End Using
            ' The script lands in a Scripts folder under AttachmentLocation, holding exactly the
            ' memo's text.
            Assert.Equal("select 1", File.ReadAllText(Path.Combine(GlobalApp.AttachmentLocation, "Scripts", "check.sql")))
        Finally
            GlobalApp.AttachmentLocation = before
        End Try
    End Sub

    <Fact>
    Public Sub QueryAnalyserRunsAQueryExportsItAndShowsErrors()
        Dim id = RK.NewJob("Analysed job")
        Dim f As New Aldatec.QueryAnalyzerForm()
        Dim memo = Ctl(Of Control)(f, "_memoExecuteScript"), result = Ctl(Of Control)(f, "_memoResult")
        memo.Text = $"select JobID, Description from Job where JobID = {id}"
        Run(f, "btnRunCommand_Click", f, EventArgs.Empty)
        ' The result memo reports the row count; the query matches just the one job id.
        Assert.Contains("Grid contains 1 row(s).", result.Text)
        Dim export = Ctl(Of GridExport)(f, "m_gridExport")
        ' The form's own exporter is pointed at the result view before the export.
        export.ExportView = Ctl(Of DevExpress.XtraGrid.Views.Base.ColumnView)(f, "_gvResult")
        Dim out = Path.GetTempFileName()
        Run(export, "ExportToCore", out, "txt")
        ' Upper-cased so the check holds whatever case the export writes.
        Assert.Contains("ANALYSED JOB", File.ReadAllText(out).ToUpper())
        ' Export To XML: the file named in Mono's save dialog, then No to opening it.
        Dim xml = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        OnDialog(Of Form)(Sub(d)
                              Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Ctl(Of Object)(d, "owner"))
                              part("fileNameComboBox").Text = xml
                              ' Queued before the click, so the question that follows the save is
                              ' answered No.
                              Answer(DialogResult.No)
                              part("openSaveButton").PerformClick()
                          End Sub)
        Press(f, "bbiExportToXML")
        ' Each column is written as an element named after it.
        Assert.Contains("<Description>Analysed job</Description>", File.ReadAllText(xml))

        memo.Text = "select nothing from NoSuchTable"
        Run(f, "btnRunCommand_Click", f, EventArgs.Empty)
        ' A failing statement is reported in the memo, with a general message and the database's
        ' error.
        Assert.Contains("System error running SQL Command!", result.Text)
        ' Lower-cased because the table name may come back in a different case.
        Assert.Contains("nosuchtable", result.Text.ToLower())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub QueryAnalyserRunsTheStatementWithItsTextAsTyped()
        Dim id = RK.NewJob("Analysed update")
        Dim f As New Aldatec.QueryAnalyzerForm()
        Ctl(Of Control)(f, "_memoExecuteScript").Text = $"update Job set Description = 'Pump checked' where JobID = {id}"
        ' The same button runs statements that return no rows.
        Run(f, "btnRunCommand_Click", f, EventArgs.Empty)
        Assert.Contains("Query executed successfully.", Ctl(Of Control)(f, "_memoResult").Text)
        ' Read back from the database, to show the update really ran.
        Assert.Equal("Pump checked", Scalar("select Description from Job where JobID = @p0", id))
        f.Dispose()
    End Sub

End Class
