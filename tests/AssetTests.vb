' Assets, readings, asset types, makes and models, fuel log, fuel brands and
' types, and the portfolio control, through the program's own forms.
<Collection("Assets")>
Public Class AssetTests
    Inherits FormAccess

    ''' <summary>
    ''' Adds an asset through its dialog, using the type, make, model and supplier that
    ''' NewAssetParts returns in p(0) to p(3). It then checks the asset three times: once in the
    ''' database, once in the ManageAssetsForm grid and once in the ctrAsset side panel's grid, each
    ''' time by the Id the dialog reports.
    ''' </summary>
    <Fact>
    Public Sub AssetAddedThroughItsFormIsListedByManageAssetsAndTheSidePanel()
        LoginAsAdministrator()
        Dim p = NewAssetParts()
        Dim name = Unique("EX")
        Dim id As Long
        Using dlg As New Aldatec.AddEditAssetForm()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "cboAssetType").EditValue = p(0)
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtAsset").Text = name
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "cboMake").EditValue = p(1)
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "cboModel").EditValue = p(2)
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "cboSupplier").EditValue = p(3)
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtRego").Text = "ABC123"
            Press(dlg, "btnUpdate")
            ' DialogResult only becomes OK if btnUpdate accepted every entry. That makes dlg.Id
            ' trustworthy for the checks that follow.
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            id = dlg.Id
        End Using
        ' The query filters on the rego and model as well as the Id. If either was saved wrongly,
        ' Scalar finds no row and the comparison with the typed name fails.
        Assert.Equal(name, Scalar("select AssetID from Asset where IDAsset=@p0 and Rego='ABC123' and ModelID=@p1", id, p(2)))

        Using list As New Aldatec.ManageAssetsForm()
            list.Show()
            Run(list, "LoadAssets")
            Assert.Contains(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcAssets")), Function(r) CLng(r("IDAsset")) = id)
        End Using
        ' ctrAsset is a control and not a form, so it is placed in a plain Form that is shown.
        ' LoadAssetType runs before LoadAssets, the same order the later panel tests use.
        Using host As New Form(), panel As New Aldatec.ctrAsset()
            host.Controls.Add(panel) : host.Show()
            Run(panel, "LoadAssetType")
            Run(panel, "LoadAssets")
            Assert.Contains(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(panel, "griList")), Function(r) CLng(r("IDAsset")) = id)
        End Using
    End Sub

    ''' <summary>
    ''' Enters the readings 100, 150 and 120 in turn. The third is below the current 150, so it must
    ''' be refused. Only two Reading rows remain, and both the asset's Reading column and the
    ''' current Reading row stay at 150.
    ''' </summary>
    <Fact>
    Public Sub ReadingAddedBecomesTheCurrentReadingAndALowerOneIsRefused()
        LoginAsAdministrator()
        Dim id = NewAsset()
        For Each value In {"100", "150", "120"}
            Using dlg As New Aldatec.AddReadingForm(Aldatec.AddReadingForm.Operation.Add, id)
                dlg.Show()
                Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtReading").Text = value
                ' Only the refused value (120) gets a queued OK answer. The two accepted readings
                ' are expected to raise no prompt.
                If value = "120" Then Answer(DialogResult.OK)
                Press(dlg, "btnUpdate")
            End Using
        Next
        Assert.Equal(150D, CDec(Scalar("select Reading from Asset where IDAsset=@p0", id)))
        Assert.Equal(150D, CDec(Scalar("select ReadingValue from Reading where IDAsset=@p0 and IsCurrent=1", id)))
        Assert.Equal(2L, CLng(Scalar("select count(*) from Reading where IDAsset=@p0", id)))
    End Sub

    ''' <summary>
    ''' Gives the asset readings of 100 and then 180, so 180 is current. Deleting the 180 row in the
    ''' history dialog leaves one row, and both the asset and the row flagged IsCurrent must fall
    ''' back to 100.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheCurrentReadingInTheHistoryPutsTheAssetBackOnThePreviousOne()
        LoginAsAdministrator()
        Dim id = NewAsset()
        Asset.updateReading(id, 100D, 1, True)
        Asset.updateReading(id, 180D, 1, True)
        Using dlg As New Aldatec.ViewAssetReadingHistory(id)
            dlg.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(dlg, "gvReading")
            ' LocateByValue is passed 180.0, a Double. The focus and the selection are both moved
            ' to that single row so that cmdDelete acts on it alone.
            Dim handle = view.LocateByValue("ReadingValue", 180.0)
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            ' The Yes answer is for the delete confirmation that cmdDelete is expected to ask.
            Answer(DialogResult.Yes)
            Press(dlg, "cmdDelete")
            Assert.Equal(1, view.RowCount)
        End Using
        Assert.Equal(100D, CDec(Scalar("select Reading from Asset where IDAsset=@p0", id)))
        Assert.Equal(100D, CDec(Scalar("select ReadingValue from Reading where IDAsset=@p0 and IsCurrent=1", id)))
    End Sub

    ''' <summary>
    ''' Saves two fills at readings 1000 and 1250, dated 2024-01-05 and 2024-01-06 (1000/250 = 4
    ''' days and 1250/250 = 5 days after 1 January). The later log, the first row of the asset's
    ''' fuel-log grid, must show LastReading 1000 and ReadingCalc 1250 - 1000 = 250. Its brand is
    ''' still used by those logs, so deleting the brand must leave it in place.
    ''' </summary>
    <Fact>
    Public Sub FuelLogAddedThroughItsFormCountsTheDistanceSinceTheLastFill()
        LoginAsAdministrator()
        Dim id = NewAsset()
        ' Only the first 12 characters of the unique name are kept as the brand name.
        Dim brandID = NewID("insert into FuelBrand (FuelBrandName) values (@p0)", Unique("Shell").Substring(0, 12))
        For Each reading In {1000D, 1250D}
            Using dlg As New Aldatec.AddEditAssetFuelLogForm(Aldatec.AddEditAssetFuelLogForm.Operation.Add, id)
                dlg.Show()
                Ctl(Of DevExpress.XtraEditors.DateEdit)(dlg, "dateFuel").DateTime = New Date(2024, 1, 1).AddDays(reading / 250)
                Ctl(Of DevExpress.XtraEditors.SpinEdit)(dlg, "spinReading").EditValue = reading
                Ctl(Of DevExpress.XtraEditors.SpinEdit)(dlg, "spinLitres").EditValue = 60D
                Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueFuelBrand").EditValue = brandID
                Press(dlg, "btnSave")
                Assert.Equal(DialogResult.OK, dlg.DialogResult)
            End Using
        Next
        Using dlg As New Aldatec.AddEditAssetForm()
            dlg.Edit(id)
            dlg.Show()
            ' First() relies on the grid listing the newest log first.
            Dim last = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gcFuelLog")).First()
            Assert.Equal(250.0, CDbl(last("ReadingCalc")))
            Assert.Equal(1000.0, CDbl(last("LastReading")))
        End Using
        Using list As New Aldatec.ManageFuelBrandForm()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvFuelBrand")
            Dim handle = view.LocateByValue("FuelBrandID", brandID)
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            ' Two answers are queued: Yes for the delete confirmation, then OK for the message
            ' that refuses the delete.
            Answer(DialogResult.Yes, DialogResult.OK)
            Run(list, "DeleteFuelBrand")
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from FuelBrand where FuelBrandID=@p0", brandID)))
    End Sub

    ''' <summary>
    ''' In the fuel-log list, the AssetName of this log must start with the asset's AssetID followed
    ''' by ", ".
    ''' </summary>
    <Fact>
    Public Sub FuelLogListShowsTheAssetNumberOfEachLog()
        LoginAsAdministrator()
        Dim id = NewAsset()
        Dim logID = AssetFuelLog.Save(New AssetFuelLog With {.AssetID = id, .FuelDate = Now, .CurrentReading = 500D, .Litres = 40D}, GlobalApp.UsUserID)
        Using list As New Aldatec.ManageAssetFuelLogForm()
            list.Show()
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcFuelLog")).Single(Function(r) CLng(r("AssetFuelLogID")) = logID)
            Assert.StartsWith(Scalar("select AssetID from Asset where IDAsset=@p0", id).ToString() & ", ", row("AssetName").ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Saves two logs whose readings are id + 1000 and id + 1250, which keeps the values distinct
    ''' from other assets' logs. The list must show the asset type's group row, then the asset's
    ''' group row, then the two logs newest first. A double-click on the type row collapses the
    ''' group. The side panel's Collapse All must leave no asset rows, and Expand All must bring
    ''' this asset back.
    ''' </summary>
    <Fact>
    Public Sub FuelLogListShowsItsLogsUnderAssetTypeAndAssetGroupRowsThatCollapseAndTheAssetPanelExpandsAndCollapsesAll()
        LoginAsAdministrator()
        Dim id = NewAsset()
        Dim type = CStr(Scalar("select m.MachineName from Asset a join Machine m on m.MachineID = a.MachineID where a.IDAsset=@p0", id))
        For Each reading In {1000D, 1250D}
            AssetFuelLog.Save(New AssetFuelLog With {.AssetID = id, .FuelDate = New Date(2024, 1, 1).AddDays(reading / 250), .CurrentReading = id + reading, .Litres = 60D}, GlobalApp.UsUserID)
        Next
        Using list As New Aldatec.ManageAssetFuelLogForm()
            list.Show()
            Application.DoEvents()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvFuelLog")
            ' This is the DataGridView the GridControl contains. Its rows are read by the view's
            ' visible index, so the two must stay in step.
            Dim table = Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcFuelLog").Controls.OfType(Of DataGridView)().First()
            ' The asset type's group row, then the asset's, then its two logs, newest first.
            Dim typeRow = Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetVisibleRowHandle(i)).Single(Function(h) view.IsGroupRow(h) AndAlso type.Equals(view.GetRowCellValue(h, "MachineName")))
            ' Takes the three visible rows just below the type's group row: the asset's group row
            ' and its two logs.
            Dim below = Enumerable.Range(view.GetVisibleIndex(typeRow) + 1, 3).Select(Function(i) view.GetVisibleRowHandle(i)).ToList()
            Assert.True(view.IsGroupRow(below(0)))
            Assert.Contains(CStr(Scalar("select m.MakeName from Asset a join Make m on m.MakeID = a.MakeID where a.IDAsset=@p0", id)), CStr(view.GetRowCellValue(below(0), "AssetName")))
            Assert.Equal({id + 1250.0, id + 1000.0}, below.Skip(1).Select(Function(h) CDbl(view.GetDataRow(h)("CurrentReading"))).ToArray())
            ' Column 2 of the inner table must show the same readings as text, in the same
            ' newest-first order.
            Assert.Equal({CStr(id + 1250), CStr(id + 1000)}, below.Skip(1).Select(Function(h) CStr(table(2, view.GetVisibleIndex(h)).Value)).ToArray())
            ' A double-click on the type's group row hides its rows.
            view.FocusedRowHandle = typeRow
            Run(table, "OnDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
            Application.DoEvents()
            Assert.Equal(-1, view.GetVisibleIndex(below(0)))
            ' After collapsing, the inner table must have exactly as many rows as the view has
            ' visible rows.
            Assert.Equal(view.RowCount, table.Rows.Count)
        End Using
        Using host As New Form(), panel As New Aldatec.ctrAsset()
            host.Controls.Add(panel) : host.Show()
            Run(panel, "LoadAssetType")
            Run(panel, "LoadAssets")
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(panel, "griList")
            Press(panel, "bbiASCollapseAll")
            ' The test expects GridRows to return nothing while every group is collapsed.
            Assert.Empty(GridRows(grid))
            Press(panel, "bbiASExpandAll")
            Assert.Contains(GridRows(grid), Function(r) CLng(r("IDAsset")) = id)
        End Using
    End Sub

    ''' <summary>
    ''' Adds logs at 1600 (the day before) and at 1650 and 1700 (both on the same day, 1700 saved
    ''' later), then edits and saves the 1650 log unchanged. Its previous log must be the 1600 one,
    ''' giving ReadingCalc 1650 - 1600 = 50. If the later 1700 log of the same date were taken, the
    ''' results would be 1700 and -50.
    ''' </summary>
    <Fact>
    Public Sub FuelLogEditedTakesTheLogAddedBeforeItNotALaterOneOfTheSameTime()
        LoginAsAdministrator()
        Dim id = NewAsset()
        Dim day = New Date(2024, 3, 1)
        AssetFuelLog.Save(New AssetFuelLog With {.AssetID = id, .FuelDate = day.AddDays(-1), .CurrentReading = 1600D, .Litres = 50D}, GlobalApp.UsUserID)
        Dim logID = AssetFuelLog.Save(New AssetFuelLog With {.AssetID = id, .FuelDate = day, .CurrentReading = 1650D, .Litres = 50D}, GlobalApp.UsUserID)
        AssetFuelLog.Save(New AssetFuelLog With {.AssetID = id, .FuelDate = day, .CurrentReading = 1700D, .Litres = 50D}, GlobalApp.UsUserID)
        Using dlg As New Aldatec.AddEditAssetFuelLogForm(Aldatec.AddEditAssetFuelLogForm.Operation.Edit, id, CInt(logID))
            dlg.Show()
            Press(dlg, "btnSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Dim saved = AssetFuelLog.GetObject(logID)
        Assert.Equal(1600D, saved.LastReading.Value)
        Assert.Equal(50D, saved.ReadingCalc.Value)
    End Sub

    ''' <summary>
    ''' Pressing cmdFilterAssetType must show the type list in a visible form other than the host,
    ''' with every type ticked. Pressing cmdFilterAssetTypeCancel must hide that form again.
    ''' </summary>
    <Fact>
    Public Sub AssetPanelTypeFilterOpensInAWindowOfItsOwnWithEveryTypeTicked()
        LoginAsAdministrator()
        NewAsset()
        Using host As New Form(), panel As New Aldatec.ctrAsset()
            host.Controls.Add(panel) : host.Show()
            Run(panel, "LoadAssetType")
            Press(panel, "cmdFilterAssetType")
            Dim types = Ctl(Of DevExpress.XtraEditors.CheckedListBoxControl)(panel, "lstAssetType")
            ' The test needs more than one type so that "every type ticked" is a real check.
            Assert.True(types.ItemCount > 1)
            Assert.Equal(types.ItemCount, types.CheckedItems.Count)
            Dim popup = types.FindForm()
            Assert.True(popup IsNot host AndAlso popup.Visible)
            Press(panel, "cmdFilterAssetTypeCancel")
            Assert.False(popup.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Adds a fuel type through its dialog and links a log to it with a direct insert. Deleting the
    ''' type from ManageFuelTypeForm must then be refused, leaving exactly one row for its ID.
    ''' </summary>
    <Fact>
    Public Sub FuelTypeAddedThroughItsDialogIsListedAndRefusedOnDeleteWhileALogUsesIt()
        LoginAsAdministrator()
        Dim name = Unique("Diesel")
        Using dlg As New Aldatec.AddEditFuelType(Aldatec.AddEditFuelType.Operation.Add)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtFuelType").Text = name
            Press(dlg, "btnAdd")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Dim typeID = CInt(Scalar("select FuelTypeID from FuelType where FuelTypeName=@p0", name))
        Scalar("insert into AssetFuelLog (AssetID, FuelDate, CurrentReading, Litres, FuelTypeId) values (@p0, now(), 10, 20, @p1)", NewAsset(), typeID)
        Using list As New Aldatec.ManageFuelTypeForm()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvFuelType")
            Dim handle = view.LocateByValue("FuelTypeID", typeID)
            Assert.Equal(name, view.GetRowCellValue(handle, "FuelTypeName"))
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            Answer(DialogResult.Yes, DialogResult.OK)
            Run(list, "DeleteFuelType")
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from FuelType where FuelTypeID=@p0", typeID)))
    End Sub

    ''' <summary>
    ''' The asset's type is in use through an asset that has a job, so deleting it must be refused.
    ''' Two extra types are then added, both with DisplayOrder 1. After Save Order renumbers them
    ''' and the list is reloaded, row 2 is dragged onto row 0. It must land at row 1, and a second
    ''' save must give it the DisplayOrder of row 0 plus one (for example 1 and 2).
    ''' </summary>
    <Fact>
    Public Sub AssetTypeInUseIsRefusedOnDeleteAndItsOrderFollowsADrag()
        LoginAsAdministrator()
        Dim id = NewAsset()
        Dim used = CInt(Scalar("select MachineID from Asset where IDAsset=@p0", id))
        Scalar("insert into Job (IDAsset) values (@p0)", id)
        For Each name In {"Roller", "Grader"}
            Scalar("insert into Machine (MachineName, DisplayOrder) values (@p0, 1)", Unique(name))
        Next
        Using list As New Aldatec.ManageMachineForm()
            list.Show()
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(list, "griMachine")
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "vwMachine")
            view.FocusedRowHandle = view.LocateByValue("MachineID", used)
            Answer(DialogResult.Yes, DialogResult.OK)
            ' The event handler is called directly with Nothing for both the sender and the event
            ' arguments.
            Run(list, "bbiDelete_ItemClick", Nothing, Nothing)
            Assert.Equal(1L, CLng(Scalar("select count(*) from Machine where MachineID=@p0", used)))

            ' The third type dropped on the first row goes right after it; Save Order numbers them.
            Run(list, "bbiSaveDisplayOrder_ItemClick", Nothing, Nothing)
            Run(list, "GetMachines")
            Application.DoEvents()
            Dim table = grid.Controls.OfType(Of DataGridView)().First()
            ' at(i) returns a point 20 to the right of and 5 below the top-left corner of row i's
            ' display rectangle, in the grid's coordinates, because the table's own location is
            ' added.
            Dim at = Function(i As Integer) table.Location + New Size(table.GetRowDisplayRectangle(i, False).Location) + New Size(20, 5)
            Dim moved = CInt(view.GetDataRow(2)("MachineID"))
            Dim onto = CInt(view.GetDataRow(0)("MachineID"))
            Dim drop = grid.PointToScreen(at(0))
            ' The drag data carries the hit info of the row-2 point. The drop position is the
            ' row-0 point converted to screen coordinates.
            Run(list, "gcMachines_DragDrop", grid, New DragEventArgs(New DataObject(view.CalcHitInfo(at(2))), 0, drop.X, drop.Y, DragDropEffects.All, DragDropEffects.Move))
            Assert.Equal(moved, CInt(view.GetDataRow(1)("MachineID")))
            Run(list, "bbiSaveDisplayOrder_ItemClick", Nothing, Nothing)
            Assert.Equal(CInt(Scalar("select DisplayOrder from Machine where MachineID=@p0", onto)) + 1, CInt(Scalar("select DisplayOrder from Machine where MachineID=@p0", moved)))
        End Using
    End Sub

    ''' <summary>
    ''' Saves a new make with btnUpdate first, then adds the model EC210 to it in the same dialog.
    ''' In ManageMakeModelForm the make's single row must show exactly "EC210" in its Models column.
    ''' </summary>
    <Fact>
    Public Sub MakeWithAModelAddedInItsDialogIsListedByManageMakeModel()
        LoginAsAdministrator()
        Dim make = Unique("Volvo")
        Using dlg As New Aldatec.AddEditMakeModelForm()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtMake").Text = make
            Press(dlg, "btnUpdate")
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtModel").Text = "EC210"
            Press(dlg, "btnAddModel")
        End Using
        Using list As New Aldatec.ManageMakeModelForm()
            list.Show()
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcMakeModel")).Single(Function(r) r("MakeName").ToString() = make)
            Assert.Equal("EC210", row("Models"))
        End Using
    End Sub

    ''' <summary>
    ''' An asset with no jobs is deletable. Once a job refers to it, canDelete throws rather than
    ''' returning False, and the test accepts any exception type.
    ''' </summary>
    <Fact>
    Public Sub AssetWithoutJobsCanBeDeletedAndOneInAJobCannot()
        LoginAsAdministrator()
        Dim assetID = NewAsset()
        Assert.True(Asset.canDelete(assetID))
        NewJob(2, Today, assetID)
        Assert.ThrowsAny(Of Exception)(Function() Asset.canDelete(assetID))
    End Sub

    ''' <summary>
    ''' Creates a labourer with one portfolio item, of a type that allows operators. Initialised for
    ''' that labourer with PortfolioSource.Labourers, the control must list exactly that one item
    ''' (Single fails otherwise) and have its Edit button enabled.
    ''' </summary>
    <Fact>
    Public Sub PortfolioControlListsTheItemsOfItsOwner()
        LoginAsAdministrator()
        Dim labourerID = NewID("insert into Labourer (Name) values ('Pat')")
        Dim typeID = NewID("insert into PortfolioType (TypeName, AllowOperator, isActive, UpdatedBy, LastUpdated) values (@p0, 1, 1, 1, now())", Unique("Ticket"))
        Scalar("insert into OperatorPortfolio (LabourerID, PortfolioTypeID, Name, Identifier) values (@p0, @p1, 'White card', 'WC-9')", labourerID, typeID)
        Using host As New Form(), control As New Aldatec.ctrPortfolio()
            host.Controls.Add(control) : host.Show()
            control.Init(labourerID, PortfolioSource.Labourers, 0, String.Empty)
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(control, "gcPortfolio")).Single()
            Assert.Equal("WC-9", row("Identifier"))
            Assert.True(Ctl(Of DevExpress.XtraEditors.SimpleButton)(control, "cmdEdit").Enabled)
        End Using
    End Sub

End Class
