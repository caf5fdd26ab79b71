' Suppliers, their assets and contacts, supplier types, operator
' portfolios, portfolio types, brokers and site addresses, through the program's own forms.
Public MustInherit Class SitesFormTest
    Inherits FormAccess

    ''' <summary>Left-clicks the header of a grid column, as the user does.</summary>
    Protected Shared Sub ClickHeader(grid As DevExpress.XtraGrid.GridControl, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' Tests for the supplier, supplier type, portfolio type, broker, site address, operator
        ' portfolio, supplier contact, supplier asset and labour screens. Each test logs in as
        ' administrator, seeds rows through data methods or plain SQL, and fills the forms'
        ' controls looked up by name. It presses their buttons or runs their handlers by name, and
        ' checks the grids and the database afterwards. Names get a random or unique suffix so
        ' that rows left by earlier runs do not match. Most delete tests first make the row in use
        ' and then expect a refusal, answering the confirmation and the message in order.
        ' ClickHeader finds the grid's hosted DataGridView and sends it a left mouse-down at the
        ' middle of the column's header.
        Dim table = grid.Controls.OfType(Of DataGridView)().First()
        ' The matching column is the one whose Tag holds the given GridColumn.
        Dim index = table.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is column).Index
        Dim r = table.GetColumnDisplayRectangle(index, False)
        ' Clicks the middle of the header cell. For a column shown at x 100, 80 pixels wide, with
        ' headers 24 high, the click lands at (140, 12).
        Run(table, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, table.ColumnHeadersHeight \ 2, 0))
    End Sub

End Class

Public Class SupplierTypeTests
    Inherits SitesFormTest

    <Fact>
    Public Sub SupplierTypeSavedByItsDialogIsListedAndRefusedOnDeleteWhileInUse()
        LoginAsAdministrator()
        ' Six hex characters from a new GUID make the type name unique to this run.
        Dim name = "Hire " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.AddEditSupplierTypeForm(Aldatec.AddEditSupplierTypeForm.Operation.Add)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtTypeName").Text = name
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' The dialog does not report the new ID, so it is read back by name.
        Dim typeID = CInt(Scalar("select SupplierTypeID from SupplierType where TypeName=@n", New SqlClient.SqlParameter("@n", name)))
        ' A supplier of that type, so the type is in use when the delete is tried.
        Scalar("insert into Supplier (Name, SupplierTypeID, Active) values ('Uses the type', @t, 1)", New SqlClient.SqlParameter("@t", typeID))

        Using list As New Aldatec.ManageSupplierTypeForm()
            list.Show()
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcSupplierType")
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvSupplierType")
            Dim handle = view.LocateByValue("SupplierTypeID", typeID)
            Assert.True(handle >= 0)
            ' Clears the selection, then focuses and selects only this row, so the delete acts on
            ' it alone.
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            ' Yes confirms the delete, and OK dismisses the refusal that follows.
            Answer(DialogResult.Yes, DialogResult.OK)
            Run(list, "DeleteSupplierType")
            ' The type still exists after the refused delete.
            Assert.Equal(typeID, CInt(Scalar("select SupplierTypeID from SupplierType where SupplierTypeID=@t", New SqlClient.SqlParameter("@t", typeID))))
        End Using
    End Sub

End Class

Public Class PortfolioTypeTests
    Inherits SitesFormTest

    <Fact>
    Public Sub PortfolioTypeWithAllAssetTypesTickedFromTheHeaderIsSavedWithItsLinks()
        LoginAsAdministrator()
        ' Two asset types, so the dialog's grid has rows to tick.
        For Each n In {"Excavator", "Crane"}
            Scalar("insert into Machine (MachineName) values (@n)", New SqlClient.SqlParameter("@n", n))
        Next
        Dim name = "Licence " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim shown As Integer
        Using dlg As New Aldatec.AddEditPortfolioType()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtTypeName").Text = name
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(dlg, "chkOperator").Checked = True
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "griMachine")
            ' A click on the IsSelected header ticks every row at once.
            ClickHeader(grid, Ctl(Of DevExpress.XtraGrid.Columns.GridColumn)(dlg, "colIsSelected"))
            Assert.True(GridRows(grid).All(Function(r) CBool(r("IsSelected"))))
            ' One link per row shown is expected in the database after saving.
            shown = GridRows(grid).Count
            Press(dlg, "btnAdd")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using

        Dim typeID = CInt(Scalar("select PortfolioTypeID from PortfolioType where TypeName=@n", New SqlClient.SqlParameter("@n", name)))
        Assert.Equal(CLng(shown), CLng(Scalar("select count(*) from PortfolioTypeMachineLink where PortfolioTypeID=@t", New SqlClient.SqlParameter("@t", typeID))))
        Using list As New Aldatec.ManagePortfolioTypes()
            list.Show()
            Assert.Contains(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcPortfolioTypes")), Function(r) r("TypeName").ToString() = name)
        End Using
    End Sub

    <Fact>
    Public Sub PortfolioTypeHeldByAnOperatorIsRefusedOnDelete()
        LoginAsAdministrator()
        Dim typeID As Integer
        ' typeID is passed in unset and then used to find the row, so InsertPortfolioType fills it
        ' with the new type's ID.
        PortfolioType.InsertPortfolioType(Unique("Ticket"), GlobalApp.UsUserID, Now, {}, typeID, False, True, False, 0, False, True, False, "", False)
        Dim labourerID = Labourer.Save(0, 0, 0, Unique("Operator"), "0411", "", GlobalApp.UsUserID)
        ' One operator portfolio item of that type, held by a new labourer, puts the type in use
        ' by exactly one operator.
        OperatorPortfolio.InsertOperatorPortfolio(labourerID, typeID, "Crane ticket", "", "", Nothing, False, False, "", GlobalApp.UsUserID, Now, GlobalApp.UsUserID, {}, Nothing, 0, 0, 0, False, False, "", "", "", "", "", 0, False, False, 0)
        Using list As New Aldatec.ManagePortfolioTypes()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvPortfolioTypes")
            Dim handle = view.LocateByValue("PortfolioTypeID", typeID)
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            ' Two OK replies; shown(1) is the text of the second message, the refusal.
            Dim shown = Answer(DialogResult.OK, DialogResult.OK)
            Run(list, "DeletePortfolioType")
            Assert.Contains("used by 1 operators", shown(1))
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from PortfolioType where PortfolioTypeID=@p0", typeID)))
    End Sub

End Class

Public Class BrokerTests
    Inherits SitesFormTest

    <Fact>
    Public Sub BrokerSavedByItsDialogIsListed()
        LoginAsAdministrator()
        Dim company = "Cover " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.frmAddEditBroker()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtCompany").Text = company
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtName").Text = "Ann Broker"
            ' Typed with a space in it; the list is expected to show the address without the
            ' space.
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtEmail").Text = "ann @cover.example"
            Press(dlg, "cmdSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Using list As New Aldatec.frmBroker()
            list.Show()
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcBroker")).Single(Function(r) r("BrokerCompanyName").ToString() = company)
            Assert.Equal("ann@cover.example", row("BrokerEmail"))
        End Using
    End Sub

End Class

Public Class SiteAddressTests
    Inherits SitesFormTest

    <Fact>
    Public Sub SiteAddressWithStreetLookupAndContactIsListedAndRefusedOnDeleteWhileInUse()
        LoginAsAdministrator()
        Dim site = "Depot " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim street = "Quarry" & Guid.NewGuid().ToString("N").Substring(0, 4)
        ' The reference row that the street lookup reads. Its Page, Loc1 and Loc2 values make the
        ' expected reference.
        Scalar("insert into UBDRef (StreetName, StreetType, Suburb, Page, Loc1, Loc2) values (@s, 'St', 'Rockdale', '12', 'B', 4)", New SqlClient.SqlParameter("@s", street))
        Dim siteID As Integer
        Using dlg As New Aldatec.AddEditSiteAddress()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtSiteName").Text = site
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtStreetNo").Text = "7"
            Ctl(Of DevExpress.XtraEditors.MRUEdit)(dlg, "cboStreetName").Text = street
            ' Runs the street field's leave handler, as leaving the field would. It fills the
            ' suburb and the reference from the row above.
            Run(dlg, "MruEditStreetName_Leave", Nothing, EventArgs.Empty)
            Assert.Equal("Rockdale", Ctl(Of DevExpress.XtraEditors.MRUEdit)(dlg, "cboSuburb").Text)
            ' The reference joins Page, a space, Loc1 and Loc2: "12", "B" and 4 give "12 B4".
            Assert.Equal("12 B4", Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtUbdRef").Text)
            Using contact As New Aldatec.frmAddEditSiteAddressContact()
                ' Add(0) prepares the contact form for a new contact on a site that has no ID yet.
                contact.Add(0)
                contact.Show()
                Ctl(Of DevExpress.XtraEditors.TextEdit)(contact, "txtContactName").Text = "Site Manager"
                Ctl(Of DevExpress.XtraEditors.TextEdit)(contact, "txtContactNumber").Text = "0400 000 000"
                Press(contact, "btnAddEdit")
                ' Hands the saved contact to the site dialog, which stores it with the site when
                ' the site is saved.
                Run(dlg, "addOrUpdateContact", contact.contact)
            End Using
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            siteID = dlg.CurrentSiteID
        End Using
        ' A new parameter for each query, because an ADO.NET parameter cannot belong to two
        ' commands at once.
        Dim p = Function() New SqlClient.SqlParameter("@s", siteID)
        Assert.Equal("12 B4", Scalar("select UBDRef from SiteAddress where SiteAddressID=@s", p()))
        Assert.Equal("Site Manager", Scalar("select Name from SiteAddressContact where SiteAddressID=@s", p()))
        ' Sets a column that the dialog does not show, to check that saving an edit keeps it.
        Scalar("update SiteAddress set EX_PriceListId=7 where SiteAddressID=@s", p())
        Using dlg As New Aldatec.AddEditSiteAddress()
            dlg.Edit(siteID)
            dlg.Show()
            Assert.Equal("12 B4", Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtUbdRef").Text)
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtStreetNo").Text = "9"
            Press(dlg, "btnAddEdit")
        End Using
        Assert.Equal("9", Scalar("select StreetNum from SiteAddress where SiteAddressID=@s", p()))
        Assert.Equal(7L, CLng(Scalar("select EX_PriceListId from SiteAddress where SiteAddressID=@s", p())))

        ' A job at this site, so deleting the site must be refused.
        Scalar("insert into Job (SiteAddressID) values (@s)", p())
        Using list As New Aldatec.ManageSiteAddress(False)
            list.Show()
            ' Lets the list finish loading before the row is looked up.
            Application.DoEvents()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "vwSiteAddress")
            Dim handle = view.LocateByValue("SiteAddressID", siteID)
            Assert.True(handle >= 0)
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            Answer(DialogResult.OK)
            Run(list, "DeleteSiteAddress")
            ' The site is still listed after the refused delete.
            Assert.Equal(site, view.GetRowCellValue(view.LocateByValue("SiteAddressID", siteID), "Name"))
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from SiteAddress where SiteAddressID=@s", p())))
    End Sub

    <Fact>
    Public Sub NewSiteAddressIsAvailableEveryDayByDefault()
        LoginAsAdministrator()
        Dim siteID As Integer
        Using dlg As New Aldatec.AddEditSiteAddress()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtSiteName").Text = Unique("Yard")
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            siteID = dlg.CurrentSiteID
        End Using
        ' A site saved without touching its days gets the stored default of 127.
        Assert.Equal(127L, CLng(Scalar("select WorkingDays from SiteAddress where SiteAddressID=@p0", siteID)))
    End Sub

End Class

Public Class OperatorPortfolioTests
    Inherits SitesFormTest

    <Fact>
    Public Sub PortfolioItemAddedForAnOperatorShowsInTheOperatorsPortfolio()
        LoginAsAdministrator()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim supplierID = CInt(Supplier.save(New Supplier With {.Name = "Crew " & tag, .Active = True}, GlobalApp.UsUserID))
        Dim labourerID = Labourer.Save(0, supplierID, 0, "Operator " & tag, "0411", "", GlobalApp.UsUserID)
        ' The portfolio type that the form's type list must offer.
        PortfolioType.InsertPortfolioType("Ticket " & tag, GlobalApp.UsUserID, Now, {}, 0, False, True, False, 0, False, True, False, "", False)

        Using list As New Aldatec.ManageOperatorForm()
            list.Show()
            Ctl(Of DevExpress.XtraEditors.GridLookUpEdit)(list, "cboSupplier").EditValue = supplierID
            ' Filtering by the new supplier leaves only its one operator.
            Press(list, "btnFilter")
            Dim operators = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "griOperators"))
            Assert.Equal({"Operator " & tag}, operators.Select(Function(r) r("Name").ToString()))

            Using item As New Aldatec.PortfolioForm(labourerID, supplierID, 0, 0, PortfolioSource.Labourer, 0)
                item.Show()
                Dim types = Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(item, "cboPortfolioType")
                types.SelectedItem = types.Properties.Items.Cast(Of Object)().Single(Function(i) i.ToString() = "Ticket " & tag)
                Ctl(Of DevExpress.XtraEditors.TextEdit)(item, "txtName").Text = "Crane ticket"
                ' OK answers the message shown when the item is saved.
                Answer(DialogResult.OK)
                Press(item, "cmdSave")
                Assert.Equal(DialogResult.OK, item.DialogResult)
            End Using
            ' LoadDetail refreshes the operator's detail, including the portfolio control read
            ' below.
            list.LoadDetail()
            Dim portfolio = Ctl(Of Aldatec.ctrPortfolio)(list, "ctrPortfolio1")
            Assert.Equal({"Crane ticket"}, GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(portfolio, "gcPortfolio")).Select(Function(r) r("Name").ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub PortfolioItemAddedForAnAssetOrACustomerIsSavedWithItsOwner()
        LoginAsAdministrator()
        Dim assetID = NewAsset()
        ' The same steps run once for an asset owner and once for a fixed customer ID, each with
        ' the column the owner's ID is stored in.
        For Each owner In {New With {.Source = PortfolioSource.Asset, .Column = "IDAsset", .ID = assetID},
                           New With {.Source = PortfolioSource.Customer, .Column = "CustomerId", .ID = 41}}
            Dim type = Unique("Licence")
            ' The type's asset flag and its last, customer flag follow the owner's kind, so the
            ' form offers the type for that owner.
            PortfolioType.InsertPortfolioType(type, GlobalApp.UsUserID, Now, {}, 0, False, False, owner.Source = PortfolioSource.Asset, 0, False, True, False, "", owner.Source = PortfolioSource.Customer)
            Using item As New Aldatec.PortfolioForm(0, 0, 0, If(owner.Source = PortfolioSource.Asset, assetID, 0), owner.Source, If(owner.Source = PortfolioSource.Customer, owner.ID, 0))
                Dim shown = Answer(DialogResult.OK)
                item.Show()
                Dim types = Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(item, "cboPortfolioType")
                types.SelectedItem = types.Properties.Items.Cast(Of Object)().Single(Function(i) i.ToString() = type)
                Ctl(Of DevExpress.XtraEditors.TextEdit)(item, "txtName").Text = type
                Press(item, "cmdSave")
                Assert.Contains("saved successfully", shown.Single())
            End Using
            ' Exactly one item with this name has the owner's ID in the owner's column.
            Assert.Equal(1L, CLng(Scalar("select count(*) from OperatorPortfolio where Name=@p0 and " & owner.Column & "=@p1", type, owner.ID)))
        Next
    End Sub

    <Fact>
    Public Sub WindowClosesAfterAClickInThePortfolioList()
        LoginAsAdministrator()
        Dim list As New Aldatec.ManageOperatorForm()
        list.Show()
        Dim table = Ctl(Of DevExpress.XtraGrid.GridControl)(Ctl(Of Aldatec.ctrPortfolio)(list, "ctrPortfolio1"), "gcPortfolio").Controls.OfType(Of DataGridView)().First()
        table.Focus()
        ' A left mouse-down 10 pixels in and 5 pixels below the header, which is in the first
        ' row's band of the portfolio list.
        Run(table, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, table.ColumnHeadersHeight + 5, 0))
        ' Disposing the window right after the click must still succeed.
        list.Dispose()
        Assert.True(list.IsDisposed)
    End Sub

End Class

Public Class SupplierContactTests
    Inherits SitesFormTest

    <Fact>
    Public Sub ContactAddedThroughTheTabIsListedAndDeleted()
        LoginAsAdministrator()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim supplierID = CInt(Supplier.save(New Supplier With {.Name = "Rigging " & tag, .Active = True}, GlobalApp.UsUserID))
        Dim typeID = CInt(LabourType.save(New LabourType With {.Code = "RIG", .Description = "Rigger " & tag, .HourlyRate = 70}, GlobalApp.UsUserID))
        ' A plain form hosts the contacts control, because the control cannot be shown on its own.
        Using host As New Form(), contacts As New Aldatec.ctrSupplierContacts()
            host.Controls.Add(contacts)
            host.Show()
            contacts.Init(supplierID)
            ' Fills in the labourer form that the Add button opens, then saves it.
            OnDialog(Of Form)(Sub(f)
                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLaybourType").EditValue = typeID
                         Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtName").Text = "Rigger " & tag
                         Press(f, "btnUpdate")
                     End Sub)
            Press(contacts, "cmdAddOperator")
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(contacts, "griContacts")
            Assert.Equal({"Rigger " & tag}, GridRows(grid).Select(Function(r) r("Name").ToString()))

            ' Yes confirms the delete.
            Answer(DialogResult.Yes)
            Press(contacts, "bbiDeleteOperator")
            Assert.Empty(GridRows(grid))
        End Using
        ' Deleting through the tab also removed the labourer row from the database.
        Assert.Equal(0L, CLng(Scalar("select count(*) from Labourer where SupplierID=@s", New SqlClient.SqlParameter("@s", supplierID))))
    End Sub

End Class

Public Class SupplierTests
    Inherits SitesFormTest

    <Fact>
    Public Sub SupplierSavedByItsDialogIsListed()
        LoginAsAdministrator()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 6)
        ' A supplier type that exists before the dialog opens.
        Dim typeID = CInt(SupplierType.save(New SupplierType With {.TypeName = "Plant " & tag}, GlobalApp.UsUserID))
        Dim countryID = CInt(Scalar("insert into Country (CountryName) values ('Australia'); select last_insert_id()"))
        Using dlg As New Aldatec.AddEditSupplierForm(Aldatec.AddEditSupplierForm.Operation.Add)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtLastName").Text = "Hire Co " & tag
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueSupplierType").EditValue = typeID
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueCountry").EditValue = countryID
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtPhone").Text = "02 9000 0000"
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Using list As New Aldatec.ManageSupplierForm()
            list.Show()
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "gcSupplier")).Single(Function(r) r("Name").ToString() = "Hire Co " & tag)
            Assert.Equal("Plant " & tag, row("SupplierTypeName"))
            Assert.Equal("02 9000 0000", row("Phone"))
        End Using
    End Sub

    <Fact>
    Public Sub IndividualSupplierIsSavedAsOneWithTheTypeAddedByThePlusButton()
        LoginAsAdministrator()
        Dim tag = Unique("Ann")
        SupplierType.save(New SupplierType With {.TypeName = "Trade " & tag}, GlobalApp.UsUserID)
        Dim supplierID As Integer
        Using dlg As New Aldatec.AddEditSupplierForm(Aldatec.AddEditSupplierForm.Operation.Add)
            dlg.Show()
            OnDialog(Of Aldatec.AddEditSupplierTypeForm)(Sub(f)
                                                             Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtTypeName").Text = "Sole " & tag
                                                             Press(f, "btnAddEdit")
                                                         End Sub)
            Press(dlg, "btnAddSupplierType")
            ' The plus button opens the type dialog; the type saved there becomes the selection in
            ' the type lookup.
            Assert.Equal(CInt(Scalar("select SupplierTypeID from SupplierType where TypeName=@p0", "Sole " & tag)), CInt(Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueSupplierType").EditValue))
            ' Unchecking the company box makes the supplier an individual, saved with IsIndividual
            ' set.
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(dlg, "checkCompany").Checked = False
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtFirstName").Text = "Ann"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtLastName").Text = tag
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueCountry").EditValue = NewID("insert into Country (CountryName) values ('Australia')")
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            supplierID = dlg.CurrentSupplier.SupplierID
        End Using
        Assert.True(CBool(Scalar("select IsIndividual from Supplier where SupplierID=@p0", supplierID)))
        Using dlg As New Aldatec.AddEditSupplierForm(Aldatec.AddEditSupplierForm.Operation.Edit, supplierID)
            dlg.Show()
            ' Reopened for editing, the supplier shows as an individual again.
            Assert.False(Ctl(Of DevExpress.XtraEditors.CheckEdit)(dlg, "checkCompany").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SupplierMovedToAnotherCountryDropsTheOldCountrysState()
        LoginAsAdministrator()
        ' Any existing state will do; its country is read from the same row.
        Dim stateID = CInt(Scalar("select min(StateID) from State"))
        Dim supplierID = CInt(Supplier.save(New Supplier With {.Name = Unique("Freight"), .Active = True, .SupplierTypeID = CInt(SupplierType.save(New SupplierType With {.TypeName = Unique("Cartage")}, GlobalApp.UsUserID)),
                                                               .State = stateID, .Country = CInt(Scalar("select CountryID from State where StateID=@p0", stateID))}, GlobalApp.UsUserID))
        Using dlg As New Aldatec.AddEditSupplierForm(Aldatec.AddEditSupplierForm.Operation.Edit, supplierID)
            dlg.Show()
            Assert.Equal(stateID, CInt(Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueState").EditValue))
            ' Choosing another country makes the saved supplier lose the old country's state.
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(dlg, "lueCountry").EditValue = NewID("insert into Country (CountryName) values ('New Zealand')")
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' ifnull maps a null state to 0, so both a null and a zero count as dropped.
        Assert.Equal(0, CInt(Scalar("select ifnull(State, 0) from Supplier where SupplierID=@p0", supplierID)))
    End Sub

    <Fact>
    Public Sub SupplierWithAssetsOrLabourersIsRefusedOnDelete()
        LoginAsAdministrator()
        ' NewAsset's asset belongs to a supplier; that supplier is the one with an asset.
        Dim withAsset = CInt(Scalar("select SupplierID from Asset where IDAsset=@p0", NewAsset()))
        Dim withLabourer = CInt(Supplier.save(New Supplier With {.Name = Unique("Crew"), .Active = True}, GlobalApp.UsUserID))
        Labourer.Save(0, withLabourer, 0, Unique("Rigger"), "0411", "", GlobalApp.UsUserID)
        Using list As New Aldatec.ManageSupplierForm()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvSupplier")
            For Each supplierID In {withAsset, withLabourer}
                view.FocusedRowHandle = view.LocateByValue("SupplierID", supplierID)
                ' Yes confirms and OK dismisses the refusal; shown(1) holds the refusal text.
                Dim shown = Answer(DialogResult.Yes, DialogResult.OK)
                Run(list, "DeleteSupplier")
                Assert.Contains("in use", shown(1))
                Assert.Equal(1L, CLng(Scalar("select count(*) from Supplier where SupplierID=@p0", supplierID)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AssetAddedOnTheAssetsTabIsDuplicatedAndDeleted()
        LoginAsAdministrator()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Saves the user's settings row before the assets tab is used.
        UserSetting.Save(If(UserSetting.CurrentUserSettings(), New UserSetting()), GlobalApp.UsUserID)
        Dim supplierID = CInt(Supplier.save(New Supplier With {.Name = "Plant " & tag, .Active = True}, GlobalApp.UsUserID))
        Dim machineID = CInt(Scalar("insert into Machine (MachineName) values ('Loader'); select last_insert_id()"))
        Dim makeID = CInt(Scalar("insert into Make (MakeName) values ('Cat'); select last_insert_id()"))
        Dim modelID = CInt(Scalar("insert into Model (MakeID, ModelName) values (@m, '950'); select last_insert_id()", New SqlClient.SqlParameter("@m", makeID)))
        Using host As New Form(), assets As New Aldatec.ctrSupplierAssets()
            host.Controls.Add(assets)
            host.Show()
            ' Init ties the tab to the new supplier, so its grid lists only that supplier's
            ' assets.
            assets.Init(supplierID)
            ' Fills in the asset form that the Add button opens: asset type, asset code, make and
            ' model.
            OnDialog(Of Form)(Sub(f)
                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboAssetType").EditValue = machineID
                         Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtAsset").Text = "L-" & tag
                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboMake").EditValue = makeID
                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboModel").EditValue = modelID
                         Press(f, "btnUpdate")
                     End Sub)
            Press(assets, "cmdAddMachine")
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(assets, "griAsset")
            Assert.Equal({"L-" & tag}, GridRows(grid).Select(Function(r) r("AssetID").ToString()))

            ' Yes confirms the duplicate, which adds a second asset row.
            Answer(DialogResult.Yes)
            Press(assets, "cmdDuplicateMachine")
            Assert.Equal(2, GridRows(grid).Count)
            ' Yes confirms deleting one of the two assets, leaving one row in the grid and one in
            ' the database.
            Answer(DialogResult.Yes)
            Press(assets, "bbiDeleteMachine")
            Assert.Single(GridRows(grid))
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from Asset where SupplierID=@s", New SqlClient.SqlParameter("@s", supplierID))))
    End Sub

End Class

Public Class SupplierRibbonTests
    Inherits SitesFormTest

    <Fact>
    Public Sub RibbonItemsOpenTheSupplierPortfolioBrokerAndSiteScreens()
        LoginAsAdministrator()
        TestDatabase.EnsureUserSettings()
        Using main As New AldatecMain()
            ' Each handler is called with no sender and no event arguments. These five open their
            ' screens as windows that stay open.
            For Each item In {"bbiManageSupplier", "bbiManageSupplierType", "bbiPortfolioType", "bbiPortfolio", "cmdSiteAddress"}
                Run(main, item & "_ItemClick", Nothing, Nothing)
            Next
            Dim broker As Form = Nothing
            ' The broker screen is opened as a dialog. The handler captures it and sets Cancel to
            ' close it.
            OnDialog(Of Form)(Sub(f)
                         broker = f
                         f.DialogResult = DialogResult.Cancel
                     End Sub)
            Run(main, "bbiBroker_ItemClick", Nothing, Nothing)
            Assert.IsType(Of Aldatec.frmBroker)(broker)
            ' Each of the five screens must be open exactly once; each is closed so that it does
            ' not outlive the test.
            Dim opened = Application.OpenForms.Cast(Of Form)().ToList()
            For Each t In {GetType(Aldatec.ManageSupplierForm), GetType(Aldatec.ManageSupplierTypeForm), GetType(Aldatec.ManagePortfolioTypes), GetType(Aldatec.ManageOperatorForm), GetType(Aldatec.ManageSiteAddress)}
                Dim f = opened.Single(Function(x) x.GetType() Is t)
                f.Close()
            Next
        End Using
    End Sub

End Class

' Labour types and labourers, each refused on delete while a job's labour uses it.
Public Class LabourTests
    Inherits SitesFormTest

    <Fact>
    Public Sub LabourTypeSavedByItsDialogIsListedAndRefusedOnDeleteWhileInUse()
        LoginAsAdministrator()
        Dim name = "Welder " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.AddEditLabourTypeForm(Aldatec.AddEditLabourTypeForm.Operation.Add)
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtLabourTypeCode").Text = "WLD"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtLabourTypeDescription").Text = name
            Ctl(Of DevExpress.XtraEditors.SpinEdit)(dlg, "spinLabourTypeHourlyRate").Value = 95
            Press(dlg, "btnAddEdit")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Dim typeID = CInt(Scalar("select LabourTypeID from LabourType where Description=@p0", name))
        ' A job labour row that uses the type, so its delete must be refused.
        Scalar("insert into JobLabour (LabourTypeID) values (@p0)", typeID)

        Using list As New Aldatec.ManageLabourType()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvLabourType")
            Dim handle = view.LocateByValue("LabourTypeID", typeID)
            ' The saved hourly rate of 95 shows in the list.
            Assert.Equal(95.0, CDbl(view.GetRowCellValue(handle, "HourlyRate")))
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            ' Yes confirms and OK dismisses the refusal naming job labours.
            Dim shown = Answer(DialogResult.Yes, DialogResult.OK)
            Run(list, "DeleteLabourType")
            Assert.Contains("job labours", shown(1))
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from LabourType where LabourTypeID=@p0", typeID)))
    End Sub

    <Fact>
    Public Sub LabourerSavedByItsDialogIsListedAndRefusedOnDeleteWhileInAJob()
        LoginAsAdministrator()
        Dim name = "Fitter " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim supplierID = CInt(Supplier.save(New Supplier With {.Name = "Crew of " & name, .Active = True}, GlobalApp.UsUserID))
        Dim typeID = CInt(LabourType.save(New LabourType With {.Code = "FIT", .Description = name, .HourlyRate = 80}, GlobalApp.UsUserID))
        Dim labourerID As Integer
        Using dlg As New Aldatec.frmAddEditLabourer()
            dlg.Show()
            Ctl(Of DevExpress.XtraEditors.BaseEdit)(dlg, "cboSupplier").EditValue = supplierID
            Ctl(Of DevExpress.XtraEditors.BaseEdit)(dlg, "cboLaybourType").EditValue = typeID
            Ctl(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtName").Text = name
            Press(dlg, "btnUpdate")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            labourerID = dlg.LabourerID()
        End Using
        ' A job labour row that names the labourer, so the delete must be refused.
        Scalar("insert into JobLabour (LabourerID, LabourTypeID) values (@p0, @p1)", labourerID, typeID)

        Using list As New Aldatec.frmManageLabourer()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvView")
            view.FocusedRowHandle = view.LocateByValue("LabourerID", labourerID)
            Assert.Equal(name, view.GetRowCellValue(view.FocusedRowHandle, "Name"))
            ' Only one reply is set; the refusal is the single message shown.
            Dim shown = Answer(DialogResult.OK)
            Run(list, "DeleteMe")
            Assert.Contains("used in Job", shown.Single())
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from Labourer where LabourerID=@p0", labourerID)))
    End Sub

    <Fact>
    Public Sub LabourerListAddAndDeleteFollowTheLabourerRights()
        LoginAsAdministrator()
        Dim labourerID = Labourer.Save(0, 0, 0, Unique("Rigger"), "0411", "", GlobalApp.UsUserID)
        ' A user with every right on labourers and none on the fuel log.
        Dim uid = NewID("insert into [User] (UserName, Password, FullName, AccountLocked, IsAdministrator) values (@p0, '', @p0, 0, 0)", Unique("u")), gid = 0
        ' gid goes in as 0 and is used afterwards, so SaveGroup fills it with the new group's ID.
        Library.NewSecurity.Security.SaveGroup(gid, Unique("group"), 1, 1)
        Scalar("insert into Sec_UserGroup (GroupID, UserID) values (@p0, @p1)", gid, uid)
        ' Grants the group the permission value 15 on each function area named Labourer, and
        ' nothing else.
        Scalar("insert into Sec_GroupPermission (GroupID, FunctionID, PermissionBitWise) select @p0, id, 15 from Sec_FunctionAreas where Name='Labourer'", gid)
        GlobalApp.UsUserID = uid
        ' Clears the administrator flag, so the list's buttons follow the group's rights.
        GlobalApp.isAdministrator = False
        Using list As New Aldatec.frmManageLabourer()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvView")
            view.FocusedRowHandle = view.LocateByValue("LabourerID", labourerID)
            ' A labourer row is focused and selected before the Add and Delete buttons are
            ' checked.
            view.ClearSelection() : view.SelectRow(view.FocusedRowHandle)
            Assert.True(Ctl(Of DevExpress.XtraBars.BarItem)(list, "bbiAdd").Enabled)
            Assert.True(Ctl(Of DevExpress.XtraBars.BarItem)(list, "bbiDelete").Enabled)
        End Using
    End Sub

End Class
