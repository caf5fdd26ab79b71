' Lists one supplier's assets in a DevExpress grid, filtered by a checked list of asset types and
' an out-of-service flag, and lets the user add, edit, duplicate and delete assets and view GPS
' positions on a map. Init stores the supplier, binds the type list, loads the assets, applies
' permissions and restores the saved grid layout, in that order, because the asset query reads the
' checked types and the layout restore receives the loaded table. mAssets is the table bound to
' the grid. A full reload replaces it, while an add, edit or duplicate merges only the affected
' asset into it, so other rows are left alone. GPS commands read the login settings, choose a
' branch by provider type, build MapItem lists and show them in frmJobMap dialogs.
Imports DevExpress.XtraEditors
Imports Allocate365.Library
Imports Aldatec.Library
Imports _365.Maps
Imports Aldatec.Library.Errors
Imports Allocate365.GPSIntegration
Imports DevExpress.XtraBars
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views
Public Class ctrSupplierAssets
  ''' <summary>
  ''' Current supplier. It starts at 0, so the first Init with a nonzero ID always loads, and
  ''' switching to supplier 0 later disables adding.
  ''' </summary>
  Private m_supplierID As Integer = 0
  ''' <summary>
  ''' Table bound to griAsset. It is Nothing until the first load. Merges, local deletes and layout
  ''' restores all work on this same instance.
  ''' </summary>
  Private mAssets As DataTable = Nothing
  Private _ShowF As ShowWFDelegate
  Private _closeWF As CloseWFDelegate
  ''' <summary>
  ''' ShowWF and CloseWF hold callbacks that a host can assign. The delegate types are declared at
  ''' the end of the class.
  ''' </summary>
  Public Property ShowWF() As ShowWFDelegate
    Get
      Return _ShowF
    End Get

    Set(ByVal value As ShowWFDelegate)
      _ShowF = value
    End Set
  End Property
  Public Property CloseWF() As CloseWFDelegate
    Get
      Return _closeWF
    End Get

    Set(ByVal value As CloseWFDelegate)
      _closeWF = value
    End Set
  End Property
  ''' <summary>
  ''' Calling Init again with the same supplier returns at once, so a host can call it freely
  ''' without reloading the grid.
  ''' </summary>
  Public Sub Init(ByVal _supplierId As Integer)
    ' Because m_supplierID starts at 0, Init(0) on a new control returns here without binding or
    ' loading anything.
    If _supplierId = m_supplierID Then Return
    ' Load list types , supplier machine
    m_supplierID = _supplierId
    ' With Reload False, the type list is bound only if the combo has no data source yet. On that
    ' first bind, every type is checked.
    BindMachineType(False)
    getSupplierAssets(0)
    applyPermission()
    ' The layout is restored only after getSupplierAssets has set mAssets, because
    ' ApplyGridLayoutSub passes that table to RestoreGridLayout.
    loadAssetLayout()
    ' The QR print commands are hidden again each time a new supplier is loaded.
    cmdPrintAllQR.Visibility = BarItemVisibility.Never
    cmdPrintQRCodeAssetID.Visibility = BarItemVisibility.Never
    cmdPrintQTSelectedAsset.Visibility = BarItemVisibility.Never
  End Sub
  ''' <summary>
  ''' Turns off editing in the grid and the add, duplicate and delete commands. applyPermission sets
  ''' these Enabled values again inside Init, so SetReadOnly only lasts if it is called after Init.
  ''' </summary>
  Public Sub SetReadOnly()
    cmdAddMachine.Enabled = False
    vwAssets.OptionsBehavior.Editable = False
    vwAssets.OptionsBehavior.ReadOnly = True


    bbiDeleteMachine.Enabled = False
    cmdDuplicateMachine.Enabled = False

    cmdDeleteMachine.Enabled = False

  End Sub
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
  ''' <summary>
  ''' Reloads the supplier's asset types into the checked combo and keeps the user's selection.
  ''' Example: with types 3 and 7 checked and IncludedMachineID 9, the rebuilt value is "3,7,9".
  ''' With Reload False and a data source already bound, it does nothing.
  ''' </summary>
  Private Sub BindMachineType(Reload As Boolean, Optional IncludedMachineID As Integer = 0)
    If Not (cboMachineType.Properties.DataSource Is Nothing) AndAlso Not Reload Then Return
    ' Flag is used to check if user just check All
    Dim CheckAll As Boolean = False
    'Store Currently selected MachineType
    Dim myHashTable As New Hashtable()
    ' No data source yet means this is the first bind, so every type is checked instead of a saved
    ' selection being restored.
    If cboMachineType.Properties.DataSource Is Nothing Then
      CheckAll = True
    Else
      For Each item In cboMachineType.Properties.GetItems().GetCheckedValues()
        Dim IDMachineType = CInt(item)
        myHashTable.Add(IDMachineType, IDMachineType)
      Next
    End If
    ' Load the dataSource for MachineType
    Dim dt As DataTable = Aldatec.Library.DAL.SupplierExtended.getSupplierAssetTypes(m_supplierID)
    cboMachineType.Properties.DataSource = dt
    ' The combo shows the "name" column and reports the "id" column as its checked values, which
    ' getSupplierAssets joins into its filter.
    cboMachineType.Properties.DisplayMember = "name"
    cboMachineType.Properties.ValueMember = "id"

    ' Mark the value that was marked previously
    Dim strValue As String = ""
    If CheckAll Then
      cboMachineType.CheckAll()
    Else
      For Each IDMachineType As Integer In myHashTable.Values
        strValue = strValue & IIf(strValue <> "", ",", "") & IDMachineType
      Next
    End If

    ' Mark with aditional ID number for specific requirement
    If IncludedMachineID > 0 Then
      strValue = strValue & IIf(strValue <> "", ",", "") & IncludedMachineID
    End If

    ' When there is nothing to mark, SetEditValue is skipped.
    If strValue <> "" Then
      cboMachineType.SetEditValue(strValue)
    End If
  End Sub

  ''' <summary>
  ''' With IDAsset 0, the grid is reloaded from the current filter. With IDAsset above 0, only that
  ''' asset is fetched and merged into mAssets by IDAsset: a matching row is overwritten column by
  ''' column, otherwise a new row is appended. Then that asset is focused.
  ''' </summary>
  Private Sub getSupplierAssets(IDAsset As Integer)
    Try
      ' BeginDataUpdate is paired with EndDataUpdate in Finally, so grid updates resume even when
      ' the query fails.
      vwAssets.BeginDataUpdate()

      Dim MachineTypes As String = ""
      ' Joins the checked type IDs with commas, for example 3 and 7 give "3,7". If no type is
      ' checked, the string stays empty.
      For Each machineTypeID As Integer In cboMachineType.Properties.GetItems().GetCheckedValues()
        MachineTypes = MachineTypes & IIf(MachineTypes.Length > 0, ",", "") & machineTypeID.ToString
      Next
      Dim dt As DataTable = Aldatec.Library.DAL.SupplierExtended.getSupplierAssets(m_supplierID, MachineTypes, chkIncludeOutOfService.Checked, IDAsset)

      ' On the very first load mAssets is Nothing, so the fetched table becomes the grid source as
      ' it is, even when an asset ID was passed.
      If mAssets Is Nothing OrElse IDAsset = 0 Then
        ' View All asset for current selected asset type
        mAssets = dt
      Else
        ' Case add a new asset
        ' So need to append new one to the dataSource, without effect to other row current edit

        Dim rsAssets() As DataRow = Nothing
        Dim dRow As DataRow = Nothing
        For Each rowAsset As DataRow In dt.Rows
          ' Looks for an existing row with the same IDAsset. The merge copies every column of dt
          ' into mAssets, so both tables must share the same columns.
          rsAssets = mAssets.Select("IDAsset=" & rowAsset("IDAsset").ToString())
          If rsAssets.Length > 0 Then
            ' Case Update
            For Each dCol As DataColumn In dt.Columns
              rsAssets(0).Item(dCol.ColumnName) = rowAsset(dCol.ColumnName)
            Next
          Else
            ' Case new
            dRow = mAssets.NewRow
            For Each dCol As DataColumn In dt.Columns
              dRow(dCol.ColumnName) = rowAsset(dCol.ColumnName)
            Next
            mAssets.Rows.Add(dRow)
          End If
        Next
        ' Accepting changes sets the merged rows back to Unchanged, so they do not look like
        ' pending edits.
        mAssets.AcceptChanges()
      End If

      griAsset.DataSource = mAssets
    Catch ex As Exception
      LogError.Write("System error loading supplier machines.", "Loading supplier machines was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
    Finally
      vwAssets.EndDataUpdate()
      ' LocateByValue returns a negative handle when the asset is not in the view, for example
      ' when it is filtered out by type or by the out-of-service option. In that case the focus is
      ' left where it was.
      If IDAsset > 0 Then
        Dim iRow As Integer = vwAssets.LocateByValue("IDAsset", IDAsset)
        If iRow >= 0 Then
          vwAssets.FocusedRowHandle = iRow
          vwAssets.MakeRowVisible(iRow)
        End If
      Else
        ' A full reload always starts at the first row.
        vwAssets.MoveFirst()
      End If
    End Try
  End Sub

  ''' <summary>
  ''' GPS menu items are shown only when a GPS integrator is selected in the system settings. Each
  ''' command's Enabled state then follows the current user's permissions.
  ''' </summary>
  Private Sub applyPermission()
    If Aldatec.Library.DAL.SystemSettingsExtended.CheckIfGPSIntegratorIsSelected = True Then
      cmdViewAllMachineLocations.Visibility = BarItemVisibility.Always
      bsiGPSMachine.Visibility = BarItemVisibility.Always
    Else
      cmdViewAllMachineLocations.Visibility = BarItemVisibility.Never
      bsiGPSMachine.Visibility = BarItemVisibility.Never
    End If
    ' Adding needs both the Add permission and a supplier with a positive ID.
    cmdAddMachine.Enabled = Library.NewSecurity.Security.HasPermission("SupplierOperatorAsset", "Add", Library.GlobalApp.UsUserID) AndAlso m_supplierID > 0
    cmdDeleteMachine.Enabled = Library.NewSecurity.Security.HasPermission("SupplierOperatorAsset", "Delete", Library.GlobalApp.UsUserID)
    ' Duplicating creates an asset, so it follows the add rule. Both delete buttons follow the
    ' Delete permission.
    cmdDuplicateMachine.Enabled = cmdAddMachine.Enabled
    bbiDeleteMachine.Enabled = cmdDeleteMachine.Enabled


    ' Each GPS view command has its own view permission, so any one of them can be disabled on its
    ' own.
    bbiViewMovements.Enabled = Library.NewSecurity.Security.HasViewPermission("ViewMovement", 0)
    bbiViewCurrentLocation.Enabled = Library.NewSecurity.Security.HasViewPermission("ViewCurLocation", 0)
    cmdViewAllMachineLocations.Enabled = Library.NewSecurity.Security.HasViewPermission("ViewLocations", 0)
  End Sub

  ''' <summary>
  ''' Opens the add form as a modal dialog. On OK, the type list is rebound with the new asset's
  ''' type checked, and the new asset is merged into the grid and focused. The form is disposed in
  ''' every case.
  ''' </summary>
  Private Sub cmdAddMachine_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAddMachine.ItemClick
    Dim f As New AddEditAssetForm
    f.Add(m_supplierID)
    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' Reload list of Asset Type
      BindMachineType(True, f.SelectedMachineId)
      ' Now reload data
      getSupplierAssets(CInt(f.Id))
    End If
    f.Dispose()
  End Sub

  ''' <summary>
  ''' Plots every asset returned by getAssetsForGPS that has a GPS identifier. This call takes no
  ''' supplier argument. A login with AppID 0 stops the command. Two provider types are served: one
  ''' queries each identifier separately, the other fetches its whole asset list once and matches
  ''' identifiers against it. Other types show a message and stop.
  ''' </summary>
  Private Sub cmdViewAllMachineLocations_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdViewAllMachineLocations.ItemClick
    Try
      Dim login As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo
      If login Is Nothing OrElse login.AppID = 0 Then
        XtraMessageBox.Show("GPS Application is not set")
        Exit Sub
      End If

      ' The wait cursor is reset in Finally on every exit path, including the early Exit Sub
      ' calls.
      Cursor.Current = Cursors.WaitCursor

      Dim dt As DataTable = Library.Asset.getAssetsForGPS()
      Dim items As New List(Of _365.Maps.MapItem)
      Dim label As String = Nothing
      Dim year As String = ""
      Dim gprovidertype As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(login.ProviderID)

      ' In this branch, one request is made per asset that has an identifier, plus one address
      ' lookup for each position found.
      If gprovidertype = Aldatec.Library.DAL.GPSProvider.GPSProviderType.track365_geoLocation Then
        Dim gps = New clsTrack365Rest(login.AppID, login.UserName, login.Password)
        For Each dr As DataRow In dt.Rows
          Dim GPSIdentifier As String = dr("GPSIdentifier").ToString

          If GPSIdentifier <> "" Then
            Dim data = gps.getUserData(GPSIdentifier)
            If data IsNot Nothing Then
              ' A year of 1900 or earlier is shown as "N/A". Example label: "Machine:Crane . Asset
              ' ID:A12, MakeX, ModelY, N/A".
              If dr("year") <= 1900 Then
                year = "N/A"
              Else
                year = dr("year").ToString
              End If

              label = "Machine:" & dr("MachineName") & " . Asset ID:" & dr("AssetID").ToString() & ", " & dr("MakeName").ToString() & ", " & dr("ModelName").ToString() & ", " & year
              Dim pos As Position = New Position
              pos.longitude = data.longitude
              pos.latitude = data.latitude
              pos.altitude = data.altitude
              Dim strLookup As String = ""
              ' GetAddressFromPosition fills strLookup by reference, and the result becomes the
              ' map item's address text.
              gps.GetAddressFromPosition(pos, strLookup)
              items.Add(New _365.Maps.MapItem(Convert.ToDouble(pos.latitude), Convert.ToDouble(pos.longitude), strLookup, label))
            End If
          End If
        Next
      ElseIf gprovidertype = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NAVMAN_Wireless Then
        XtraMessageBox.Show("This function is not support for " & gprovidertype.ToString())
        Exit Sub
      ElseIf gprovidertype = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Datatrans Then
        XtraMessageBox.Show("This function is not support for " & gprovidertype.ToString())
        Exit Sub
      ElseIf gprovidertype = Aldatec.Library.DAL.GPSProvider.GPSProviderType.FleetLocate_AU Then
        Dim gps As New FleetLocateAU.clsFleetLocateAU(login.AppID, login.UserName, login.Password)
        ' The provider's asset list is fetched once, and findAsset then searches it for each
        ' identifier. This avoids one request per row.
        Dim assetList As List(Of FleetLocateAU.Asset) = gps.getAssets
        For Each dr As DataRow In dt.Rows
          ' Appending "" turns a DBNull identifier into an empty string, so rows without an
          ' identifier are skipped.
          Dim GPSIdentifier As String = dr("GPSIdentifier") & ""
          If GPSIdentifier <> "" Then

            Dim fleetAsset As FleetLocateAU.Asset = gps.findAsset(GPSIdentifier, assetList)

            If fleetAsset IsNot Nothing Then
              ' In this branch, the year is "N/A" when it is null, empty or 0. For example, "0"
              ' gives N/A and "2015" stays "2015". The address comes from the provider, not from a
              ' lookup.
              If dr("Year") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dr("Year").ToString()) AndAlso Int32.Parse(dr("Year").ToString()) <> 0 Then
                year = dr("Year").ToString()
              Else
                year = "N/A"
              End If

              label = "Machine:" & dr("MachineName") & " . Asset ID:" & dr("AssetID").ToString() & ", " & dr("MakeName").ToString() & ", " & dr("ModelName").ToString() & ", " & year
              Dim pos As Position = New Position
              pos.longitude = fleetAsset.longitude
              pos.latitude = fleetAsset.latitude
              pos.altitude = 0
              items.Add(New _365.Maps.MapItem(Convert.ToDouble(pos.latitude), Convert.ToDouble(pos.longitude), fleetAsset.address, label))
            End If
          End If
        Next

      End If


      ' The map opens only when at least one asset produced a position.
      If items.Count > 0 Then
        Dim frm As New frmJobMap(items, False, False)
        frm.ShowDialog()
      Else
        XtraMessageBox.Show("There is no machine that has a GPS identifier, so we cannot continue.", "View all machine locations")
        Exit Sub
      End If

    Catch ee As Exception


    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  Private Sub cmdExpandMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdExpandMachine.ItemClick
    vwAssets.ExpandAllGroups()
  End Sub

  Private Sub cmdColapseMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdColapseMachine.ItemClick
    vwAssets.CollapseAllGroups()
  End Sub

  Private Sub cmdFilterMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdFilterMachine.ItemClick
    ' The filter button opens its drop-down panel, which holds the type combo and the OK and
    ' Cancel buttons.
    CType(e.Link, BarButtonItemLink).ShowPopup()
  End Sub

  ''' <summary>
  ''' Closes the panel, then reloads the whole grid with the checked types and the out-of-service
  ''' option.
  ''' </summary>
  Private Sub cmdOkFilterMachine_Click(sender As System.Object, e As System.EventArgs) Handles cmdOkFilterMachine.Click
    Me.cmdFilterMachine.DropDownControl.IPopup.ClosePopup()
    getSupplierAssets(0)
  End Sub
  ''' <summary>
  ''' Closes the panel without reloading, so the grid keeps the rows of the last applied filter.
  ''' </summary>
  Private Sub cmdCancelFilterMachine_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelFilterMachine.Click
    Me.cmdFilterMachine.DropDownControl.IPopup.ClosePopup()
  End Sub

#Region "Grid Context Menu"

  ''' <summary>
  ''' On a right-click over a data row, that row is focused first, because the menu commands act on
  ''' FocusedRowHandle. The row is also stored in the menu's Tag before the menu opens.
  ''' </summary>
  Private Sub gvMachines_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vwAssets.MouseDown
    Try
      If e.Button = MouseButtons.Right Then
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = vwAssets.CalcHitInfo(e.Location)


        If info IsNot Nothing Then
          If info.InRow Or info.InRowCell Then

            Dim dr As DataRow = vwAssets.GetDataRow(info.RowHandle)
            If dr IsNot Nothing Then
              vwAssets.FocusedRowHandle = info.RowHandle
              ' The "&" is doubled because a single "&" in a menu caption is read as a mnemonic
              ' prefix. For example, "A&B" becomes "A&&B" and displays as "A&B".
              cmdPrintQRCodeAssetID.Caption = String.Format("Print QR code for Asset ID: {0}", dr("assetId").ToString().Replace("&", "&&"))
              cmdPrintQTSelectedAsset.Caption = String.Format("Print all QR codes for {0}", dr("MachineName").ToString().Replace("&", "&&"))
              PopupMenuMachinesGrid.Tag = dr
              PopupMenuMachinesGrid.ShowPopup(MousePosition)
            End If
          End If
        End If
      End If
    Catch ex As Exception
      LogError.Write("System error showing machines grid context menu.", "Showing machines grid context menu was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
    End Try
  End Sub

  ''' <summary>
  ''' A double-click edits the row only when the edit command is enabled.
  ''' </summary>
  Private Sub gvMachines_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles vwAssets.DoubleClick
    If bbiEditMachine.Enabled Then bbiEditMachine.PerformClick()
  End Sub

  ''' <summary>
  ''' Edits the first selected row that has data; the loop exits after one row. An already open
  ''' AddEditAssetForm, found by its Name, is reused, so only one edit window exists. The form is
  ''' modeless and reports saves through IWasSaved.
  ''' </summary>
  Private Sub bbiEditMachine_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditMachine.ItemClick

    Try
      ' Double check to prevent due to user can hit key Enter
      If Me.bbiEditMachine.Enabled = False Then Exit Sub

      For Each rowHandle As Integer In vwAssets.GetSelectedRows()

        Dim dr As DataRow = vwAssets.GetDataRow(rowHandle)
        If dr Is Nothing Then
        Else
          Dim f As AddEditAssetForm = Nothing
          For Each frm As Form In Application.OpenForms()
            If frm.Name = "AddEditAssetForm" Then
              f = CType(frm, AddEditAssetForm)
              Exit For
            End If
          Next
          If f Is Nothing Then
            f = New AddEditAssetForm
          End If
          f.Edit(dr("IDAsset"))
          ' Removing the handler before adding it keeps one subscription on a reused form, so each
          ' save refreshes the grid only once.
          RemoveHandler f.IWasSaved, AddressOf AddEditSupplierMachineForm_save
          AddHandler f.IWasSaved, AddressOf AddEditSupplierMachineForm_save
          f.Show()
          f.BringToFront()
          Exit For
        End If
      Next
    Catch ex As Exception
      LogError.Write("System error editing machine.", "Editing machine operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
    End Try
  End Sub

  ''' <summary>
  ''' Runs when the edit form saves. It rebinds the types with the saved asset's type checked, then
  ''' merges and focuses the saved asset.
  ''' </summary>
  Private Sub AddEditSupplierMachineForm_save(ByVal Id As Integer, ByVal machineid As Integer)
    ' Reload list of Asset Type
    BindMachineType(True, machineid)
    getSupplierAssets(Id)
  End Sub

  ''' <summary>
  ''' Asks for confirmation, with No as the default button, and then deletes the focused asset. Any
  ''' exception is shown in a message box.
  ''' </summary>
  Private Sub bbiDeleteMachine_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteMachine.ItemClick
    Try
      If Me.bbiDeleteMachine.Enabled = False Then Exit Sub

      Dim dr As DataRow = vwAssets.GetDataRow(vwAssets.FocusedRowHandle)
      If dr Is Nothing Then
        Return
      End If

      If XtraMessageBox.Show(String.Format("Are you sure you want to delete asset {0}?", dr("AssetID")), "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
        ' Before delete we need to make sure asset does not exists on any movement
        Library.Asset.canDelete(CType(dr("IDAsset"), Integer))
        Library.Asset.delete(dr("IDAsset"))
        ' The row is removed locally instead of reloading the grid, so the position and state of
        ' the other rows are kept.
        mAssets.Rows.Remove(dr)
        mAssets.AcceptChanges()
        ' The type list is rebound with the current selection kept, because the deleted asset may
        ' have been the last one of its type.
        BindMachineType(True)
      End If
    Catch ex As Exception
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Shows today's track for the focused asset. A blank identifier or a GPS login that is not ready
  ''' stops the command with a message. Only one provider type has an implementation here; the
  ''' others show a notice.
  ''' </summary>
  Private Sub bbiViewMovements_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewMovements.ItemClick
    Try
      Dim dr As DataRow = vwAssets.GetDataRow(vwAssets.FocusedRowHandle)
      If dr Is Nothing Then Exit Sub

      Dim identifier As String = dr("GPSIdentifier").ToString().Trim()

      If identifier.Length = 0 Then
        XtraMessageBox.Show("The selected machine has no GPS identifier (one can be set using 'Edit Machine' option)", "No GPS identifier", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

      Dim year As String = Nothing
      Dim lbl As String = Nothing

      Dim machine As String = dr("MachineName").ToString
      Dim makeName As String = dr("MakeName").ToString
      Dim model As String = dr("ModelName").ToString

      If dr("Year") <= 1900 Then
        year = "N/A"
      Else
        year = dr("Year").ToString
      End If

      lbl = "Machine:" & machine & " . Asset ID:" & dr("AssetID").ToString() & ", " & makeName & ", " & model & ", " & year

      Dim label As String = String.Empty
      Dim coords As New List(Of _365.Maps.MapItem)

      Dim login As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo()

      If login Is Nothing OrElse login.isGPSOK = False Then
        XtraMessageBox.Show("GPS Application is not set")
        Exit Sub
      End If

      Dim mgpsProviderTypeMy As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(login.ProviderID)


      If mgpsProviderTypeMy = Aldatec.Library.DAL.GPSProvider.GPSProviderType.track365_geoLocation Then
        Dim gps = New clsTrack365Rest(login.AppID, login.UserName, login.Password)
        Dim positions As New List(Of Position)
        ' Fills positions for the current date. An empty returned message means success, and any
        ' other text is shown to the user.
        Dim message As String = gps.getMachineMovements(identifier, Now.Date, positions)

        If message = "" Then
          ' its validate to call 
          Dim labelp As String = ""

          For i = 0 To positions.Count - 1
            Dim pos As Position = positions(i)
            labelp = ""
            ' The first position is always plotted, and its address is looked up.
            If coords.Count = 0 Then
              labelp = ""
              gps.GetAddressFromPosition(pos, labelp)
              coords.Add(New _365.Maps.MapItem(Convert.ToDouble(pos.latitude), Convert.ToDouble(pos.longitude), labelp, lbl))
            Else
              Dim lng As Double = coords(coords.Count - 1).Longitude
              Dim lat As Double = coords(coords.Count - 1).Latitude
              ' Each later position is compared with the last plotted point, not with the previous
              ' raw point, so small moves add up until they pass the threshold. Example: a
              ' distance of 0.05 becomes 50 and is skipped, while 0.25 becomes 250, which is over
              ' 100, so the point is added.
              Dim disTance As Decimal = Libs.distance(lat, lng, Convert.ToDouble(pos.latitude), Convert.ToDouble(pos.longitude), "K"c) * 1000

              If Convert.ToDouble(disTance) > 100 Then
                labelp = ""
                gps.GetAddressFromPosition(pos, labelp)
                coords.Add(New _365.Maps.MapItem(Convert.ToDouble(pos.latitude), Convert.ToDouble(pos.longitude), labelp, lbl))
              End If
            End If
          Next

          Dim gmap As New frmJobMap(coords, False, False)
          gmap.ShowDialog()
        Else
          XtraMessageBox.Show(message)
          Exit Sub
        End If
      ElseIf mgpsProviderTypeMy = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NAVMAN_Wireless Then
        XtraMessageBox.Show("This function is under construction", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      ElseIf mgpsProviderTypeMy = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Datatrans Then
        XtraMessageBox.Show("This function is under construction", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      ElseIf mgpsProviderTypeMy = Aldatec.Library.DAL.GPSProvider.GPSProviderType.FleetLocate_AU Then
        XtraMessageBox.Show("This function is under construction", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

    Catch ex As Exception
      LogError.Write("System error viewing machine activity.", "Viewing machine activity - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
    Finally
      ' Resets the form cursor when the command ends, whether it succeeded or failed.
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Shows the focused asset's current position as one map item. Each provider type has its own
  ''' client. The address comes from reverse geocoding the returned coordinates. If the provider
  ''' returns nothing, no map is shown.
  ''' </summary>
  Private Sub bbiViewCurrentLocation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewCurrentLocation.ItemClick
    Try
      Dim dr As DataRow = vwAssets.GetDataRow(vwAssets.FocusedRowHandle)
      If dr Is Nothing Then Exit Sub

      Dim identifier As String = dr("GPSIdentifier").ToString.Trim()

      If identifier.Length = 0 Then
        XtraMessageBox.Show("The selected machine has no GPS identifier (one can be set using 'Edit Machine' option)", "No GPS identifier", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

      Dim login As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo

      If login Is Nothing OrElse login.isGPSOK = False Then
        XtraMessageBox.Show("GPS Application is not set")
        Exit Sub
      End If

      Dim year As String = Nothing
      ' Years of 1900 or earlier show "N/A". This label has no space before the period, unlike the
      ' other map labels.
      If dr("Year") <= 1900 Then
        year = "N/A"
      Else
        year = dr("Year").ToString
      End If
      Dim makeName As String = dr("MakeName").ToString
      Dim modelName As String = dr("ModelName").ToString
      Dim machineName As String = dr("MachineName").ToString
      Dim lsLabel As String = "Machine:" & machineName & ". " & "Asset ID:" & dr("AssetID").ToString() & ", " & makeName & ", " & modelName & ", " & year


      Dim isProviderType As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(login.ProviderID)
      If isProviderType = Aldatec.Library.DAL.GPSProvider.GPSProviderType.track365_geoLocation Then
        Dim gps = New clsTrack365Rest(login.AppID, login.UserName, login.Password)
        Dim data = gps.getUserData(identifier)
        If data IsNot Nothing Then
          Dim maps As New List(Of _365.Maps.MapItem)
          Dim label As String = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(Convert.ToDouble(data.latitude), Convert.ToDouble(data.longitude))
          maps.Add(New _365.Maps.MapItem(Convert.ToDouble(data.latitude), Convert.ToDouble(data.longitude), label, lsLabel))
          Dim gmap As New frmJobMap(maps, False, False)
          gmap.ShowDialog()
        End If
      ElseIf isProviderType = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NAVMAN_Wireless Then
        Dim nav As New clsNavmanWireless(login.UserName, login.Password)
        Dim data = nav.GetVehicleLocation(identifier)
        If data IsNot Nothing Then
          Dim maps As New List(Of _365.Maps.MapItem)
          Dim label As String = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(data.Latitude, data.Longitude)
          maps.Add(New _365.Maps.MapItem(data.Latitude, data.Longitude, label, lsLabel))
          Dim gmap As New frmJobMap(maps, False, False)
          gmap.ShowDialog()
        End If
      ElseIf isProviderType = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Datatrans Then
        Dim gps = New clsDataInTrans
        Dim data = gps.getUserData(identifier)
        If data IsNot Nothing Then
          Dim maps As New List(Of _365.Maps.MapItem)
          Dim label As String = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(Convert.ToDouble(data.latitude), Convert.ToDouble(data.longitude))
          maps.Add(New _365.Maps.MapItem(Convert.ToDouble(data.latitude), Convert.ToDouble(data.longitude), label, lsLabel))
          Dim gmap As New frmJobMap(maps, False, False)
          gmap.ShowDialog()
        End If
      ElseIf isProviderType = Aldatec.Library.DAL.GPSProvider.GPSProviderType.FleetLocate_AU Then
        Dim gps As New FleetLocateAU.clsFleetLocateAU(login.AppID, login.UserName, login.Password)
        ' No preloaded asset list is passed here, unlike the all-locations view, which reuses one
        ' list for every row.
        Dim fleetAsset As FleetLocateAU.Asset = gps.findAsset(identifier, Nothing)
        If fleetAsset IsNot Nothing Then
          Dim maps As New List(Of _365.Maps.MapItem)
          Dim label As String = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(fleetAsset.latitude, fleetAsset.longitude)
          maps.Add(New _365.Maps.MapItem(fleetAsset.latitude, fleetAsset.longitude, label, lsLabel))
          Dim gmap As New frmJobMap(maps, False, False)
          gmap.ShowDialog()
        End If
      End If

    Catch ex As Exception
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  Private Sub cmdEditMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEditMachine.ItemClick
    ' The context-menu items call the bbi handlers, so the Enabled checks inside those handlers
    ' still apply.
    bbiEditMachine_ItemClick(bbiEditMachine, Nothing)
  End Sub

  Private Sub cmdDeleteMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDeleteMachine.ItemClick
    bbiDeleteMachine_ItemClick(bbiDeleteMachine, Nothing)
  End Sub
  ''' <summary>
  ''' Copies the focused asset after the user answers Yes; No and Cancel both do nothing. The new
  ''' asset's ID returned by Duplicate is merged into the grid and focused. The type list is not
  ''' rebound here.
  ''' </summary>
  Private Sub cmdDuplicateMachine_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDuplicateMachine.ItemClick
    Try
      Dim dr As DataRow = vwAssets.GetDataRow(vwAssets.FocusedRowHandle)
      If dr Is Nothing Then
        Return
      End If

      If XtraMessageBox.Show("Are you sure want to duplicate this Asset?", "Duplicate", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
        ' allocate new number
        Dim newID As Integer = Library.Asset.Duplicate(dr("IDAsset"), Library.GlobalApp.UsUserID)
        ' Now reload data
        getSupplierAssets(newID)

      End If
    Catch ex As Exception
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

#Region "QR code"

  Private Sub showBarcodeAssets(data As DataTable)


  End Sub

  ''' <summary>
  ''' Interleaves two reports into master one page from each at a time. Example: with 3 pages each,
  ''' master receives P1, Q1, P2, Q2, P3, Q3. The second report must have at least as many pages as
  ''' the first.
  ''' </summary>
  Private Sub mergerPages(master As DevExpress.XtraReports.UI.XtraReport, privateAsset As DevExpress.XtraReports.UI.XtraReport, publicAsset As DevExpress.XtraReports.UI.XtraReport)

    For i As Integer = 0 To privateAsset.Pages.Count - 1
      master.Pages.Add(privateAsset.Pages(i))
      master.Pages.Add(publicAsset.Pages(i))
    Next


  End Sub

  ''' <summary>
  ''' Builds an empty table named AssetQRCode with three string columns: assetid, rego and
  ''' barcode_url.
  ''' </summary>
  Private Function createQRDataSource() As DataTable

    Dim table As New DataTable("AssetQRCode")
    table.Columns.Add("assetid", GetType(String))
    table.Columns.Add("rego", GetType(String))
    table.Columns.Add("barcode_url", GetType(String))

    Return table

  End Function

  Private Sub cmdPrintAllQR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrintAllQR.ItemClick
    Try


    Catch ex As Exception
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  Private Sub cmdPrintQRCode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrintQRCodeAssetID.ItemClick
    Try
    Catch ex As Exception
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  Private Sub cmdPrintQTSelectedAsset_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrintQTSelectedAsset.ItemClick

  End Sub
#End Region
#Region "Aseet Layout"
  ''' <summary>
  ''' Serializes the current grid layout and opens the save-view dialog with the user's current
  ''' asset view ID and this list's form ID. The dialog can apply a layout back through
  ''' ApplyGridLayoutSub.
  ''' </summary>
  Private Sub cmdAssetRegisterLayout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAssetRegisterLayout.ItemClick
    Try
      Dim xmlGrid As String = MainShared.GetGridLayout(vwAssets)
      Dim iViewID As Integer = getSelectedRegisterAssetUserViewID()
      Dim f As New SaveUserViewDialog(xmlGrid, iViewID, FormIDs.SupplierAssetsList)
      f.ApplyGridLayoutSub = New SaveUserViewDialog.ApplyGridLayoutDelegate(AddressOf ApplyGridLayoutSub)
      f.ShowDialog()
    Catch ex As Exception
      LogError.Write(ex)
      XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  ''' <summary>
  ''' Reads SupplierAssetViewId from the current user's settings. No return type is declared, so it
  ''' returns Object, which callers convert to Integer.
  ''' </summary>
  Private Function getSelectedRegisterAssetUserViewID()
    Dim usSetting As Library.UserSetting = Aldatec.Library.DAL.UserSettingExtended.GetSettingByUserID(Library.GlobalApp.UsUserID)
    Return usSetting.viewSetting.SupplierAssetViewId
  End Function
  ''' <summary>
  ''' Restores the saved view only when the view ID is positive and its stored layout XML is not
  ''' empty.
  ''' </summary>
  Private Sub loadAssetLayout()
    Dim iViewID As Integer = getSelectedRegisterAssetUserViewID()
    If iViewID > 0 Then
      Dim xmlGrid As String = Library.UserView.getViewLayout(iViewID)
      Dim filterMachineIDS As String = ""

      If xmlGrid.Length > 0 Then ApplyGridLayoutSub(xmlGrid, iViewID, filterMachineIDS)
    End If
  End Sub
  ''' <summary>
  ''' Applies the layout to vwAssets together with mAssets, then calls LayoutChanged to redraw. The
  ''' view ID and filter arguments are not used here.
  ''' </summary>
  Private Sub ApplyGridLayoutSub(layout As String, userViewID As Integer, FilterMachineIDS As String)
    Try
      MainShared.RestoreGridLayout(Me.vwAssets, layout, mAssets)
      vwAssets.LayoutChanged()
    Catch ex As Exception

    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Signatures of the ShowWF and CloseWF callbacks. ShowWF takes a description string.
  ''' </summary>
  Public Delegate Sub CloseWFDelegate()
  Public Delegate Sub ShowWFDelegate(des As String)
End Class
