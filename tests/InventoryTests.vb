' Stock per store, suppliers and linked assets of an item, stock by barcode
' scan and the inventory lookups, through the program's own forms (helpers in AssetTests.vb).
<Collection("Assets")>
Public Class InventoryTests
    Inherits FormAccess

    ''' <summary>
    ''' Each item gets a unique code such as "P 1a2b3c", with the same text minus its space as the
    ''' barcode, for example "P1a2b3c". The new InventoryItemID is returned.
    ''' </summary>
    Private Shared Function NewItem() As Integer
        Dim code = Unique("P")
        Return NewID("insert into InventoryItem (Code, Description, Barcode, Active) values (@p0, 'Oil filter', @p1, 1)", code, code.Replace(" ", ""))
    End Function

    ''' <summary>
    ''' Sums every stock row of the item in that one store, so rows of other stores are left out.
    ''' </summary>
    Private Shared Function StoreStock(itemID As Integer, storeID As Integer) As Double
        Return CDbl(Scalar("select sum(StockQuantity) from InvStock where InventoryItemID=@p0 and StoreID=@p1", itemID, storeID))
    End Function

    <Fact>
    Public Sub ItemAddedThroughItsFormIsListedWithItsStock()
        LoginAsAdministrator()
        Dim code = Unique("AF")
        ' The form needs entries in its lookups, so a type, a unit, a manufacturer and a tax are
        ' inserted before it opens.
        Dim typeID = NewID("insert into InventoryType (Code, Description) values ('FLT', 'Filters')")
        Dim unitID = NewID("insert into MeasureUnit (MeasureUnitCode, MeasureUnitDescription) values ('EA', 'Each')")
        Scalar("insert into Manufacturer (ManufacturerName) values ('Ryco'); insert into Tax (TaxCode, TaxDescription, TaxPercentage) values ('GST', 'Goods and services', 10)")
        Dim itemID As Integer
        Using dlg As New Aldatec.AddEditInventoryItemForm(Aldatec.AddEditInventoryItemForm.Operation.Add)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtCode").Text = code
            Ctl(Of DevExpress.XtraEditors.MemoEdit)(dlg, "memoDescription").Text = "Air filter"
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueInventoryItemTypes").EditValue = typeID
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueUOMs").EditValue = unitID
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtCost").Text = "4.5"
            ' btnAddEdit saves the item. The form then reports CurrentInventoryItemAdded and holds
            ' the saved item, whose id is taken for the stock and list checks below.
            Press(dlg, "btnAddEdit")
            Assert.True(dlg.CurrentInventoryItemAdded)
            itemID = CInt(dlg.CurrentInventoryItem.InventoryItemID)
            ' The tab control sits inside LayoutControl1. Single requires exactly one, and the
            ' five pages must be in this order.
            Dim tabs = Ctl(Of Control)(dlg, "LayoutControl1").Controls.OfType(Of TabControl)().Single()
            Assert.Equal({"Details", "Stores", "Suppliers", "Assets", "Jobs"}, tabs.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
        End Using
        Dim storeID = NewID("insert into Store (StoreCode, StoreDescription, Active) values (@p0, 'Depot', 1)", Unique("S"))
        ' Stock is saved directly for a new store with quantity 3, and the list form must then
        ' show that quantity on the item's row.
        InvStock.save(New InvStock With {.InventoryItemID = itemID, .StoreID = storeID, .StockQuantity = 3}, 1)
        Using list As New Aldatec.ManageInventoryItemsForm()
            list.Show()
            ' Single picks the row by id, because other tests add their own items to the same
            ' database.
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcInventoryItem")).Single(Function(r) CInt(r("InventoryItemID")) = itemID)
            Assert.Equal(code, row("Code"))
            Assert.Equal(3.0, CDbl(row("StockQuantity")))
        End Using
    End Sub

    <Fact>
    Public Sub AssetLinkedToAnItemIsListedOnItsForm()
        LoginAsAdministrator()
        Dim itemID = NewItem()
        Dim assetID = NewAsset()
        ' The asset id is passed as a string.
        InventoryUtils.save_InventoryItemAsset(itemID, assetID.ToString())
        ' The lookups the form refuses to open without.
        Scalar("insert into InventoryType (Code, Description) values ('FLT', 'Filters'); insert into MeasureUnit (MeasureUnitCode, MeasureUnitDescription) values ('EA', 'Each');" &
               "insert into Manufacturer (ManufacturerName) values ('Ryco'); insert into Tax (TaxCode, TaxDescription, TaxPercentage) values ('GST', 'Goods and services', 10)")
        Using dlg As New Aldatec.AddEditInventoryItemForm(Aldatec.AddEditInventoryItemForm.Operation.Edit, itemID)
            dlg.Show()
            Assert.Equal({assetID}, GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "griInventoryAsset")).Select(Function(r) CInt(r("IDAsset"))))
        End Using
    End Sub

    <Fact>
    Public Sub StockAddedForANewStoreIsKeptPerStore()
        LoginAsAdministrator()
        Dim itemID = NewItem()
        Dim storeCode = Unique("S")
        ' The stock dialog stays open while a second dialog adds the store it will use.
        Using dlg As New Aldatec.AddEditInventaryItemStock(Aldatec.AddEditInventaryItemStock.Operation.Add, itemID)
            dlg.Show()
            Using store As New Aldatec.AddEditStore(Aldatec.AddEditStore.Operation.Add)
                store.Show()
                Ctl(Of DevExpress.XtraEditors.TextEdit)(store, "txtCode").Text = storeCode
                Ctl(Of DevExpress.XtraEditors.TextEdit)(store, "txtDescription").Text = storeCode & " yard"
                Press(store, "btnAdd")
                Assert.Equal(DialogResult.OK, store.DialogResult)
            End Using
            ' LoadStores is run again so that the lookup holds the store added after the dialog
            ' opened. Without it, setting EditValue to the new id would not find an entry.
            Run(dlg, "LoadStores")
            Dim storeID = CInt(Scalar("select StoreID from Store where StoreCode=@p0", storeCode))
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueStores").EditValue = storeID
            Ctl(Of DevExpress.XtraEditors.SpinEdit)(dlg, "spinStockQuantity").Value = 5
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtBinLocation").Text = "B4"
            Press(dlg, "btnAdd")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.Equal(5.0, StoreStock(itemID, storeID))
        End Using
        Dim total As Double
        ' Returns True and gives the total through its ByRef argument. It is 5, because the item
        ' has stock only in this store.
        Assert.True(InvStock.LoadInventoryItemQtyOnStock(itemID, total))
        Assert.Equal(5.0, total)
    End Sub

    <Fact>
    Public Sub BarcodeScansAddToTheStoresStock()
        LoginAsAdministrator()
        Dim itemID = NewItem()
        ' The barcode is read back from the row NewItem wrote, so the scan uses exactly the stored
        ' value.
        Dim barcode = CStr(Scalar("select Barcode from InventoryItem where InventoryItemID=@p0", itemID))
        Dim storeID = NewID("insert into Store (StoreCode, StoreDescription, Active) values (@p0, 'Depot', 1)", Unique("S"))
        ' The stock row starts at 5 with bin A1 and minimum 2. After the scans these values show
        ' whether the existing row was kept.
        Dim stock As New InvStock With {.InventoryItemID = itemID, .StoreID = storeID, .StockQuantity = 5, .BinLocation = "A1", .MinimumQuantity = 2}
        InvStock.save(stock, 1)
        Using dlg As New Aldatec.AddStockUsingBarcode()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "cboStore").EditValue = storeID
            Dim box = Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtBarcode")
            ' Each pass types the barcode and sends Enter to the handler, with the barcode box as
            ' sender. Two scans of the same item must give two detail rows.
            For i = 1 To 2
                box.Text = barcode
                Run(dlg, "txtSeqNo_KeyDown", box, New KeyEventArgs(Keys.Enter))
            Next
            Assert.Equal(2, Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(dlg, "viewDetail").RowCount)
            ' Commits the scans: 5 + 2 = 7 in the store, still in one row that keeps its bin A1
            ' and minimum 2.
            Press(dlg, "btnAddEdit")
        End Using
        Assert.Equal(7.0, StoreStock(itemID, storeID))
        Dim rows = InvStock.getByStoreAndInventoryId(storeID, itemID)
        Assert.Single(rows)
        Assert.Equal("A1", rows(0).BinLocation)
        Assert.Equal(2.0, rows(0).MinimumQuantity)
    End Sub

    <Fact>
    Public Sub SupplierOfAnItemIsSavedWithItsPartNumberAndCost()
        LoginAsAdministrator()
        Dim itemID = NewItem()
        Dim supplierID = NewID("insert into Supplier (Name, Active) values (@p0, 1)", Unique("Parts"))
        Using dlg As New Aldatec.AddEditInventaryItemSupplierForm(Aldatec.AddEditInventaryItemSupplierForm.Operation.Add, itemID)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueSupplier").EditValue = supplierID
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtSupplierPartNumber").Text = "OF-1"
            Ctl(Of DevExpress.XtraEditors.SpinEdit)(dlg, "spinCost").Value = 12.5D
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(dlg, "chkPrefered").Checked = True
            Press(dlg, "btnAdd")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' The item is new, so it has exactly one supplier row, which is the one just saved.
        Dim row = InventoryItemSupplier.SelectAllByInventoryItemID_WithDetails(itemID).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(supplierID, CInt(row("SupplierID")))
        Assert.Equal("OF-1", row("SupplierPartNumber"))
        Assert.Equal(12.5D, CDec(row("Cost")))
        Assert.True(CBool(row("Prefered")))
    End Sub

    <Fact>
    Public Sub InventoryLookupsSavedByTheirDialogsAreListed()
        LoginAsAdministrator()
        ' Unique("L") is "L " plus six characters. Without the space that is seven characters, and
        ' Substring keeps six, for example "La1b2c". The same code goes into every box of every
        ' dialog.
        Dim code = Unique("L").Replace(" ", "").Substring(0, 6)
        ' Each case gives an add dialog, the boxes to fill in it, the list form and the name of
        ' that list's grid.
        Dim cases As New List(Of Tuple(Of Form, String(), Form, String)) From {
            Tuple.Create(Of Form, String(), Form, String)(New Aldatec.AddEditStore(Aldatec.AddEditStore.Operation.Add), {"txtCode", "txtDescription"}, New Aldatec.ManageStoreForm(), "gcStore"),
            Tuple.Create(Of Form, String(), Form, String)(New Aldatec.AddEditInventoryType(Aldatec.AddEditInventoryType.Operation.Add), {"txtCode", "txtDescription"}, New Aldatec.ManageInventoryTypeForm(), "griList"),
            Tuple.Create(Of Form, String(), Form, String)(New Aldatec.AddEditTaxCodeForm(Aldatec.AddEditTaxCodeForm.Operation.Add), {"txtCode", "txtDescription"}, New Aldatec.ManageTaxCodeForm(), "gcTaxCodes"),
            Tuple.Create(Of Form, String(), Form, String)(New Aldatec.AddEditMeasureUnit(Aldatec.AddEditMeasureUnit.Operation.Add), {"txtCode", "txtDescription"}, New Aldatec.ManageMeasureUnitForm(), "gcMeasureUnit"),
            Tuple.Create(Of Form, String(), Form, String)(New Aldatec.AddEditManufacturer(Aldatec.AddEditManufacturer.Operation.Add), {"txtName"}, New Aldatec.ManageManufacturerForm(), "gcManufacturer")}
        For Each c In cases
            ' Both forms of a case are disposed before the next case opens.
            Using dlg = c.Item1, list = c.Item3
                dlg.Show()
                For Each box In c.Item2
                    Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, box).Text = code
                Next
                Press(dlg, "btnAdd")
                Assert.Equal(DialogResult.OK, dlg.DialogResult)
                list.Show()
                ' Passes when any column of any listed row holds the code.
                Assert.Contains(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, c.Item4)), Function(r) r.ItemArray.Contains(code))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub RecordsAddedByThePlusButtonsAreSelected()
        LoginAsAdministrator()
        Dim code = Unique("N").Replace(" ", "")
        Dim itemID = NewItem()
        Dim typeID = CInt(SupplierType.save(New SupplierType With {.TypeName = code}, GlobalApp.UsUserID))
        Dim countryID = NewID("insert into Country (CountryName) values ('Australia')")
        ' The forms open with a message box while a list they fill is empty.
        For Each insert In {"insert into InventoryType (Code, Description) values ('FLT', 'Filters')", "insert into MeasureUnit (MeasureUnitCode, MeasureUnitDescription) values ('EA', 'Each')",
                         "insert into Manufacturer (ManufacturerName) values ('Donaldson')", "insert into Tax (TaxCode, TaxDescription, TaxPercentage) values ('GST', 'Goods and services', 10)",
                         "insert into Store (StoreCode, StoreDescription, Active) values ('W1', 'Depot', 1)"}
            Scalar(insert)
        Next
        ' Builds the action run on the add dialog that a plus button opens. It types the code into
        ' the named boxes, also sets a type and a country on the supplier form, then presses that
        ' dialog's save button.
        Dim fill = Function(save As String, boxes As String()) New Action(Of Form)(
            Sub(f)
                For Each b In boxes
                    Ctl(Of Control)(f, b).Text = code
                Next
                If TypeOf f Is Aldatec.AddEditSupplierForm Then
                    Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueSupplierType").EditValue = typeID
                    Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueCountry").EditValue = countryID
                End If
                Press(f, save)
            End Sub)
        Using item As New Aldatec.AddEditInventoryItemForm(Aldatec.AddEditInventoryItemForm.Operation.Add),
              stock As New Aldatec.AddEditInventaryItemStock(Aldatec.AddEditInventaryItemStock.Operation.Add, itemID),
              supplier As New Aldatec.AddEditInventaryItemSupplierForm(Aldatec.AddEditInventaryItemSupplierForm.Operation.Add, itemID)
            ' Each case gives the owning form, its plus button, the fill action, the lookup that
            ' should select the new record, and the SQL that finds that record's id by code.
            Dim cases = {Tuple.Create(Of Form, String, Action(Of Form), String, String)(item, "btnAddInventoryType", fill("btnAdd", {"txtCode", "txtDescription"}), "lueInventoryItemTypes", "select InventoryTypeID from InventoryType where Code=@p0"),
                         Tuple.Create(Of Form, String, Action(Of Form), String, String)(item, "btnAddUOM", fill("btnAdd", {"txtCode", "txtDescription"}), "lueUOMs", "select MeasureUnitID from MeasureUnit where MeasureUnitCode=@p0"),
                         Tuple.Create(Of Form, String, Action(Of Form), String, String)(item, "btnAddManufacturer", fill("btnAdd", {"txtName"}), "lueManufacturer", "select ManufacturerID from Manufacturer where ManufacturerName=@p0"),
                         Tuple.Create(Of Form, String, Action(Of Form), String, String)(item, "btnAddTax", fill("btnAdd", {"txtCode", "txtDescription"}), "cboTax", "select TaxID from Tax where TaxCode=@p0"),
                         Tuple.Create(Of Form, String, Action(Of Form), String, String)(stock, "btnAddStore", fill("btnAdd", {"txtCode", "txtDescription"}), "lueStores", "select StoreID from Store where StoreCode=@p0"),
                         Tuple.Create(Of Form, String, Action(Of Form), String, String)(supplier, "btnAddSupplier", fill("btnAddEdit", {"txtLastName"}), "lueSupplier", "select SupplierID from Supplier where Name=@p0")}
            For Each c In cases
                c.Item1.Show()
                ' Armed before Press, because the plus button opens a modal dialog. The timer
                ' finds that dialog and runs the fill action on it.
                OnDialog(c.Item3)
                Press(c.Item1, c.Item2)
                ' The lookup's EditValue must equal the id of the record just added, found through
                ' the code typed into it.
                Assert.Equal(CInt(Scalar(c.Item5, code)), CInt(Ctl(Of DevExpress.XtraEditors.LookUpEdit)(c.Item1, c.Item4).EditValue))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StoreUsedByStockOrAJobIsRefusedOnDelete()
        LoginAsAdministrator()
        Dim itemID = NewItem()
        Dim withStock = NewID("insert into Store (StoreCode, StoreDescription, Active) values (@p0, 'Van', 1)", Unique("V"))
        Dim withJob = NewID("insert into Store (StoreCode, StoreDescription, Active) values (@p0, 'Depot', 1)", Unique("D"))
        InvStock.save(New InvStock With {.InventoryItemID = itemID, .StoreID = withStock, .StockQuantity = 6}, 1)
        ' The second store is tied to a job (status 2, today) through a job inventory line,
        ' without holding any stock.
        JobInventory.save(New JobInventory(Nothing) With {.JobID = CInt(NewJob(2, Today)), .InventoryItemID = itemID, .StoreID = withJob}, GlobalApp.UsUserID)
        Using list As New Aldatec.ManageStoreForm()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvStore")
            For Each storeID In {withStock, withJob}
                ' LocateByValue finds the store's row handle. Focusing it makes bbiDelete act on
                ' that store.
                view.FocusedRowHandle = view.LocateByValue("StoreID", storeID)
                ' Two boxes come in turn: the delete question, answered Yes, then the refusal,
                ' answered OK. The refusal's text is the second entry.
                Dim shown = Answer(DialogResult.Yes, DialogResult.OK)
                Press(list, "bbiDelete")
                Assert.Contains("deleting selected store", shown(1))
                ' The store row is still there after the refused delete.
                Assert.Equal(1L, CLng(Scalar("select count(*) from Store where StoreID=@p0", storeID)))
            Next
        End Using
    End Sub

End Class
