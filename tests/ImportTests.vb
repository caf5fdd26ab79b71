Imports System.IO
Imports Microsoft.ApplicationBlocks.Data
Imports DevExpress.XtraPrinting

' Imports from Excel sheets.
Public Class ImportTests
    Inherits FormAccess

    Public Sub New()
        TestDatabase.UseTestDatabase()
    End Sub

    ''' <summary>
    ''' Writes one sheet to a new .xlsx in the temp folder with a GUID name, so no two tests share a
    ''' file. The sheet name is the one the generic import uses to pick its table, as the Supplier
    ''' Types tests rely on.
    ''' </summary>
    Private Shared Function Sheet(name As String, headers As String(), ParamArray rows As String()()) As String
        Dim out = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        TableExport.Export("xlsx", out, name, headers, rows)
        Return out
    End Function

    <Fact>
    Public Sub FuelLogImportAddsTheRows()
        ' TickCount Mod 100000 gives at most five digits after FL, for example FL12345, which
        ' keeps the registration short and unlikely to repeat between runs.
        Dim rego = "FL" & Environment.TickCount Mod 100000
        ' @p0 fills both AssetID and Rego with the same value.
        Dim asset = Scalar("INSERT INTO Asset (AssetID, Rego) VALUES (@p0, @p0); SELECT LAST_INSERT_ID()", rego)
        Dim out = Sheet("Fuel", {"Rego", "Date", "Reading", "Litres", "Cost", "Brand", "Fuel Type"},
                         {rego, "2024-03-01", "1000", "50", "90.5", "Shell", "Diesel"}, {rego, "2024-03-08", "1250", "40", "72", "Shell", "Diesel"})
        Dim f As New Aldatec.ManageAssetFuelLogForm()
        Run(f, "Import", out)
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM AssetFuelLog WHERE AssetID = @p0", asset)))
        ' The later fill, on 2024-03-08, has reading 1250 and the earlier one 1000, so ReadingCalc
        ' on the newest row is 1250 - 1000 = 250. ORDER BY FuelDate DESC picks that row.
        Assert.Equal(250D, CDec(Scalar("SELECT ReadingCalc FROM AssetFuelLog WHERE AssetID = @p0 ORDER BY FuelDate DESC LIMIT 1", asset)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FuelLogSheetWithoutARequiredColumnIsRefused()
        ' Every required header is given except Fuel Type.
        Dim out = Sheet("Fuel", {"Rego", "Date", "Reading", "Litres", "Cost", "Brand"}, {"NOPE", "2024-03-01", "1", "1", "1", "Shell"})
        Dim f As New Aldatec.ManageAssetFuelLogForm()
        ' Armed before Run, because the refusal comes as a modal box that would otherwise stop the
        ' test.
        Dim shown = Answer(DialogResult.OK)
        Run(f, "Import", out)
        Assert.Contains("Cannot find column 'Fuel Type' in the file", String.Join(" ", shown))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InstructionTemplatesAreImported()
        Dim name = "Imported " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The second row has a blank Template Name, so its step joins the template above. Both
        ' steps come back under one name, ordered by SeqNo.
        Dim out = Sheet("Templates", {"Template Name", "Asset Type", "Job Type", "SEQ", "Description"},
                         {name, "", "", "1", "Drain oil"}, {"", "", "", "2", "Refill oil"})
        Dim f As New Aldatec.ManageInstructionTemplatesForm()
        f.Show()
        Run(f, "importExcel", out)
        Dim steps = SqlHelper.ExecuteDataset(TestDatabase.ConnectionString, CommandType.Text,
            "SELECT i.Description FROM JobInstructionTemplate t JOIN JobInstructionTemplateLink l ON l.JitID = t.JitID JOIN Instruction i ON i.InstructionID = l.InstructionID WHERE t.TemplateName = @p0 ORDER BY i.SeqNo",
            New SqlClient.SqlParameter("@p0", name)).Tables(0)
        Assert.Equal({"Drain oil", "Refill oil"}, steps.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InstructionTemplatesAfterBlankSeparatorRowsAreImported()
        Dim name = "Imported " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim blank = {"", "", "", "", ""}
        ' Three blank rows separate each template. Checking only the last one, C, shows that the
        ' import reads past every run of blanks.
        Dim out = Sheet("Templates", {"Template Name", "Asset Type", "Job Type", "SEQ", "Description"},
                         {name & "A", "", "", "1", "Drain oil"}, blank, blank, blank, {name & "B", "", "", "1", "Grease pins"}, blank, blank, blank, {name & "C", "", "", "1", "Check tyres"})
        Dim f As New Aldatec.ManageInstructionTemplatesForm()
        f.Show()
        Run(f, "importExcel", out)
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM JobInstructionTemplate WHERE TemplateName = @p0", name & "C")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub GenericImportMapsTheSheetToItsTableAndImportsTheRows()
        Dim name = "Imported type " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim out = Sheet("Supplier Types", {"Type Name", "Color"}, {name, "Red"})
        Dim f As New Aldatec.frmImport()
        f.Show()
        Run(f, "importExcel", out)
        ' Armed after importExcel and before cmdImport_Click. Two boxes come in turn, both
        ' answered Yes, and the last one's text must hold "DONE !".
        Dim shown = Answer(DialogResult.Yes, DialogResult.Yes)
        Run(f, "cmdImport_Click", f, EventArgs.Empty)
        Assert.Contains("DONE !", String.Join(" ", shown))
        Dim id = Scalar("SELECT SupplierTypeID FROM SupplierType WHERE TypeName = @p0", name)
        ' The colour Red is kept in SystemSetting.SystemColors as XML under the new type's id, as
        ' its ARGB integer -65536.
        Assert.Contains($"<SupplierType ID=""{id}""><Color>-65536</Color>", CStr(Scalar("SELECT SystemColors FROM SystemSetting LIMIT 1")))
        f.Close()
    End Sub

    <Fact>
    Public Sub GenericImportGivesAnUnknownColourNameBlack()
        Dim name = "Imported type " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim out = Sheet("Supplier Types", {"Type Name", "Color"}, {name, "Light Red"})
        Dim f As New Aldatec.frmImport()
        f.Show()
        Run(f, "importExcel", out)
        Dim shown = Answer(DialogResult.Yes, DialogResult.Yes)
        Run(f, "cmdImport_Click", f, EventArgs.Empty)
        Assert.Contains("DONE !", String.Join(" ", shown))
        Dim id = Scalar("SELECT SupplierTypeID FROM SupplierType WHERE TypeName = @p0", name)
        ' A name that matches no known colour is stored as Color.Black's ARGB value.
        Assert.Contains($"<SupplierType ID=""{id}""><Color>{Color.Black.ToArgb()}</Color>", CStr(Scalar("SELECT SystemColors FROM SystemSetting LIMIT 1")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SheetWithAColorColumnOtherThanSupplierTypesKeepsItsColorColumn()
        Dim data As New DataTable("Asset Colours")
        data.Columns.Add("Name")
        data.Columns.Add("Color")
        data.Rows.Add("Loader", "Red")
        Dim support As New DataTable()
        support.Columns.Add("id")
        support.Columns.Add("name")
        Using sheet As New Aldatec.ctrSheet()
            ' The sheet is named Asset Colours, not Supplier Types, and its Color column must stay
            ' visible in GridView1.
            sheet.InitMe(data, "Asset Colours", support)
            Assert.True(Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(sheet, "GridView1").Columns("Color").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ImportScreenShowsTheSheetOfTheSelectedTabAfterThePagesAreReordered()
        Dim out = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        ' The workbook is built directly with NPOI: two sheets, Supplier Types then PM Schedules,
        ' each holding only a Name header.
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
        For Each name In {"Supplier Types", "PM Schedules"}
            wb.CreateSheet(name).CreateRow(0).CreateCell(0).SetCellValue("Name")
        Next
        Using fs As New FileStream(out, FileMode.Create)
            wb.Write(fs)
        End Using
        Using f As New Aldatec.frmImport()
            f.Show()
            Run(f, "importExcel", out)
            ' Lets the form handle pending messages, so the tab selection has settled before it is
            ' read.
            Application.DoEvents()
            Dim tabs = Ctl(Of DevExpress.XtraTab.XtraTabControl)(f, "ctrSheets")
            ' After the pages are reordered, the selected tab is PM Schedules, and it is also the
            ' only visible page.
            Assert.Equal("PM Schedules", tabs.SelectedTabPage.Text)
            Assert.Equal({"PM Schedules"}, tabs.TabPages.Where(Function(p) p.Visible).Select(Function(p) p.Text).ToArray())
        End Using
    End Sub

End Class
