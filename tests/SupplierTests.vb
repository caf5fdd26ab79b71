Imports System.Reflection
Imports Microsoft.ApplicationBlocks.Data

' Jobs 52-55, 59-61, 64 and 65: suppliers, their assets and contacts, supplier types, operator
' portfolios, portfolio types, brokers and site addresses, through the program's own forms.
Friend Module SitesDriver

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A form's or control's member (designer controls are Friend), by name.</summary>
    Function Member(Of T)(o As Object, name As String) As T
        Dim p = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(o.GetType().GetField(name, Flags).GetValue(o), T)
    End Function

    ''' <summary>Calls a form's own (private) method, as its button or menu handler does.</summary>
    Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function

    ''' <summary>Answers the next message box (or other dialog) shown on this thread with the result given.</summary>
    Sub Answer(ParamArray results() As DialogResult)
        Dim queue As New Queue(Of DialogResult)(results)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso Not known.Contains(x))
                               If f Is Nothing Then Return
                               known.Add(f)
                               f.DialogResult = queue.Dequeue()
                               If queue.Count = 0 Then t.Dispose()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Left-clicks the header of a grid column, as the user does.</summary>
    Sub ClickHeader(grid As DevExpress.XtraGrid.GridControl, column As DevExpress.XtraGrid.Columns.GridColumn)
        Dim table = grid.Controls.OfType(Of DataGridView)().First()
        Dim index = table.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is column).Index
        Dim r = table.GetColumnDisplayRectangle(index, False)
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(table, {New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, table.ColumnHeadersHeight \ 2, 0)})
    End Sub

    Function Scalar(sql As String, ParamArray params() As SqlClient.SqlParameter) As Object
        Return SqlHelper.ExecuteScalar(TestDatabase.ConnectionString, CommandType.Text, sql, params)
    End Function

    Function GridRows(grid As DevExpress.XtraGrid.GridControl) As List(Of DataRow)
        Dim view = DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Return Enumerable.Range(0, view.RowCount).Select(Function(h) view.GetDataRow(h)).ToList()
    End Function

    Sub LogInAsAdmin()
        TestDatabase.UseTestDatabase()
        GlobalApp.UsUserID = 1
    End Sub

End Module

Public Class SupplierTypeTests

    <Fact>
    Public Sub SupplierTypeSavedByItsDialogIsListedAndRefusedOnDeleteWhileInUse()
        LogInAsAdmin()
        Dim name = "Hire " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.AddEditSupplierTypeForm(Aldatec.AddEditSupplierTypeForm.Operation.Add)
            dlg.Show()
            Member(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtTypeName").Text = name
            Member(Of DevExpress.XtraEditors.SimpleButton)(dlg, "btnAddEdit").PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Dim typeID = CInt(Scalar("select SupplierTypeID from SupplierType where TypeName=@n", New SqlClient.SqlParameter("@n", name)))
        Scalar("insert into Supplier (Name, SupplierTypeID, Active) values ('Uses the type', @t, 1)", New SqlClient.SqlParameter("@t", typeID))

        Using list As New Aldatec.ManageSupplierTypeForm()
            list.Show()
            Dim grid = Member(Of DevExpress.XtraGrid.GridControl)(list, "gcSupplierType")
            Dim view = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "gvSupplierType")
            Dim handle = view.LocateByValue("SupplierTypeID", typeID)
            Assert.True(handle >= 0)
            view.ClearSelection() : view.FocusedRowHandle = handle : view.SelectRow(handle)
            Answer(DialogResult.Yes, DialogResult.OK)
            Run(list, "DeleteSupplierType")
            Assert.Equal(typeID, CInt(Scalar("select SupplierTypeID from SupplierType where SupplierTypeID=@t", New SqlClient.SqlParameter("@t", typeID))))
        End Using
    End Sub

End Class

Public Class PortfolioTypeTests

    <Fact>
    Public Sub PortfolioTypeWithAllAssetTypesTickedFromTheHeaderIsSavedWithItsLinks()
        LogInAsAdmin()
        For Each n In {"Excavator", "Crane"}
            Machine.save(New Machine With {.MachineName = n & Guid.NewGuid().ToString("N").Substring(0, 4)}, 1)
        Next
        Dim name = "Licence " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.AddEditPortfolioType()
            dlg.Show()
            Member(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtTypeName").Text = name
            Member(Of DevExpress.XtraEditors.CheckEdit)(dlg, "chkOperator").Checked = True
            Dim grid = Member(Of DevExpress.XtraGrid.GridControl)(dlg, "griMachine")
            ClickHeader(grid, Member(Of DevExpress.XtraGrid.Columns.GridColumn)(dlg, "colIsSelected"))
            Assert.True(GridRows(grid).All(Function(r) CBool(r("IsSelected"))))
            Member(Of Button)(dlg, "btnAdd").PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using

        Dim typeID = CInt(Scalar("select PortfolioTypeID from PortfolioType where TypeName=@n", New SqlClient.SqlParameter("@n", name)))
        Assert.Equal(CLng(Scalar("select count(*) from Machine")), CLng(Scalar("select count(*) from PortfolioTypeMachineLink where PortfolioTypeID=@t", New SqlClient.SqlParameter("@t", typeID))))
        Using list As New Aldatec.ManagePortfolioTypes()
            list.Show()
            Assert.Contains(GridRows(Member(Of DevExpress.XtraGrid.GridControl)(list, "gcPortfolioTypes")), Function(r) r("TypeName").ToString() = name)
        End Using
    End Sub

End Class

Public Class BrokerTests

    <Fact>
    Public Sub BrokerSavedByItsDialogIsListed()
        LogInAsAdmin()
        Dim company = "Cover " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.frmAddEditBroker()
            dlg.Show()
            Member(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtCompany").Text = company
            Member(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtName").Text = "Ann Broker"
            Member(Of DevExpress.XtraEditors.TextEdit)(dlg, "txtEmail").Text = "ann @cover.example"
            Member(Of Button)(dlg, "cmdSave").PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Using list As New Aldatec.frmBroker()
            list.Show()
            Dim row = GridRows(Member(Of DevExpress.XtraGrid.GridControl)(list, "gcBroker")).Single(Function(r) r("BrokerCompanyName").ToString() = company)
            Assert.Equal("ann@cover.example", row("BrokerEmail"))
        End Using
    End Sub

End Class
