' Supports the add/edit site address form: it fills lookup lists for streets, street types,
' suburbs and states, copies a saved SiteAddress record into the controls, and narrows the street
' and suburb lists against each other when the user leaves either field. It also keeps the UBD
' reference text in step with the chosen street and suburb. m_siteAddressID is shared across the
' code: a value of zero or less means a new address (default state, add on save), and a positive
' value means an existing one (update on save). Contacts are held in the in-memory table
' m_Contacts, which is bound to the contacts grid, and rows are matched by database id or by a
' per-row GUID in tmp_id.
Imports Aldatec.Reporting
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.Errors.ErrorDisplay
Imports Aldatec.Library.DAL
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.UI.Themes
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraEditors.Repository
Imports System.Threading
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Alerter
Imports Aldatec.Library.Enums
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.CodeParser
Imports System.IO.IsolatedStorage
Imports DevExpress.Utils.About
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.DirectXPaint
Imports System.Linq
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.MapProviders

Partial Public Class AddEditSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the saved record for m_siteAddressID into the form's controls; if no record is found,
    ''' it shows a message and returns, leaving every control as it was.
    ''' </summary>
    Private Sub SetSiteAddress()
        Dim address As SiteAddress
        Try
            address = SiteAddress.SelectSiteAddress(m_siteAddressID)
            If address Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Side Address ID", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            ' The lot checkbox and the "Lot No:" label are only changed when the record is a lot;
            ' a non-lot record leaves them at their current state.
            If address.IsLot Then
                Me.chkLot.Checked = address.IsLot
                Me.LayoutControlItem5.Text = "Lot No:"
            End If

            ' The pin point is cleared first so a pin from a previously shown address cannot
            ' survive when this one has no coordinates.
            mPinPoint = Nothing

            Dim latitude As Double = 0
            Dim longitude As Double = 0
            SiteAddressExtended.getPinPointAddress(address.SiteAddressID, latitude, longitude)
            ' The pin is set only when both values are non-zero after the lookup; for example,
            ' latitude 0 with longitude 151.2 leaves mPinPoint as Nothing.
            If Not (latitude = 0) And Not (longitude = 0) Then
                mPinPoint = New GMap.NET.PointLatLng(latitude, longitude)
            End If

            Me.txtSiteName.Text = address.Name
            Me.txtSiteJobNumber.Text = address.SiteJobNumber
            Me.cboStreetName.Text = address.StreetName
            ' Trimmed because the street type lookup's values are trimmed when it is filled, so
            ' the EditValue must match those values exactly.
            Me.cboStreetType.EditValue = address.StreetType.Trim()
            Me.chkCorner.Checked = address.hasCorner
            ' Setting chkCorner above raises checkCorner_CheckedChanged if the value changes,
            ' which shows or hides the corner fields; here the corner fields are cleared when
            ' there is no corner, so stale text is not kept.
            If Me.chkCorner.Checked Then
                Me.cboCornerStreetType.Text = address.CornerStreetType
                Me.cboSecondStreet.Text = address.CornerStreetName
            Else
                Me.cboCornerStreetType.Text = ""
                Me.cboSecondStreet.Text = ""
            End If

            Me.txtStreetNo.Text = address.StreetNum
            Me.cboSuburb.Text = address.Suburb
            Me.cboState.EditValue = address.State
            Me.txtUbdRef.Text = address.UBDRef
            Me.memoNotes.Text = address.SiteNotes
            Me.checkAutoAdd.Checked = address.AutoAdd
            Me.txtPostalCode.Text = address.PostalCode

            spEstimatedTravelTime.Value = address.EstimatedTravelTime

            chkArchive.Checked = address.S_isArchive
            Me.chkAssetAlwaysAvailable.Checked = address.AssetAlwaysAvailable
            Me.chkStandownNonWorkingDay.Checked = address.StandDownNonWorkingDays
            ' WorkingDays is a bit mask with Monday = 1 doubling up to Sunday = 64; for example,
            ' 31 (1+2+4+8+16) checks Monday to Friday and leaves Saturday and Sunday unchecked.
            Me.chkMonday.Checked = (address.WorkingDays And 1) = 1
            Me.chkTues.Checked = (address.WorkingDays And 2) = 2
            Me.chkWed.Checked = (address.WorkingDays And 4) = 4
            Me.chkThurs.Checked = (address.WorkingDays And 8) = 8
            Me.chkFri.Checked = (address.WorkingDays And 16) = 16
            Me.chkSat.Checked = (address.WorkingDays And 32) = 32
            Me.chkSun.Checked = (address.WorkingDays And 64) = 64

            showExtratab(address)
            Return
        Catch exp As Exception
            LogError.Write("System error setting controls value from site address.",
                           "Setting controls value from site address - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Fills the extra-charges tab from a SiteAddress; it is shared by SetSiteAddress for editing
    ''' and by copySiteAddress when copying from another address.
    ''' </summary>
    Private Sub showExtratab(ByVal address As SiteAddress)
        ' An id of zero or less clears the price list editor instead of trying to select a
        ' nonexistent entry.
        If address.EX_PriceListId > 0 Then
            Me.cboPriceList.EditValue = address.EX_PriceListId
        Else
            Me.cboPriceList.EditValue = Nothing
        End If
        Me.dtEX_Start.EditValue = address.EX_StartWorkingHour
        Me.dtEX_End.EditValue = address.EX_EndWorkingHour
        Me.spEXMinium130.EditValue = address.EX_Minimum130T
        Me.spEXAllowance.EditValue = address.EX_SiteAllowance
        Me.txtEXNote.Text = address.EX_Notes

        Me.spContractualTravelTime.Value = address.EX_ContractualTravelTime
        Me.spEX_LunchDefault.Value = address.EX_LunchDefault
        Me.chkEX_LunchIncluded.Checked = address.EX_LunchIncluded
        Me.chkEX_ApplyTolls.Checked = address.EX_ApplyTolls
        Me.spEX_TollRate.Value = address.EX_TollRate
        Me.spEX_MeetingRate.Value = address.EX_MeetingRate
        Me.chkisIncludeLAHA.Checked = address.EX_isIncludeLAHA
        Me.chkChargeFuelLevy.Checked = address.EX_ChargeFuelLevy
        Me.chkEX_SiteAllowanceNoCharge.Checked = address.EX_SiteAllowanceNoCharge
        Me.spEX_ContractualMinHire.EditValue = address.EX_ContractualMinHire
        Me.chkChargeMealAllowance.Checked = address.ChargeMealAllowance
    End Sub

    ''' <summary>
    ''' Only the site name is required: an empty name sets an error on the field, focuses it and
    ''' fails; otherwise the error is cleared. A name made only of spaces passes, because only null
    ''' or empty text is rejected.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrEmpty(txtSiteName.Text) Then
            Me.errorProvider.SetError(Me.txtSiteName, "Please set the Site Address name!")
            Me.txtSiteName.Focus()
            Return False
        Else
            Me.errorProvider.SetError(Me.txtSiteName, String.Empty)
            Return True
        End If

    End Function

    ''' <summary>
    ''' Loads all the streets into the street combo box
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadStreets()
        ' Fills both the main street and the corner street lists from the same dataset, which the
        ' Using block disposes afterwards.
        Dim streetsDS As DataSet = Nothing
        Try
            streetsDS = UBDRefExtended.SelectAllStreets()
            Using streetsDS
                If Not streetsDS Is Nothing AndAlso streetsDS.Tables.Count > 0 AndAlso streetsDS.Tables(0).Rows.Count > 0 Then
                    ' The delegate must be assigned before the loader runs, because
                    ' LoadStreetsIntoMruEdit uses it to re-invoke itself on the UI thread.
                    m_LoadStreetsIntoMruEdit = AddressOf LoadStreetsIntoMruEdit
                    ' The AddingMRUItem handlers cancel every addition; they are detached while
                    ' the lists are filled and reattached in Finally, so they return even if
                    ' loading throws.
                    RemoveHandler Me.cboStreetName.AddingMRUItem, AddressOf Me.MruEditStreetName_AddingMRUItem
                    RemoveHandler Me.cboSecondStreet.AddingMRUItem, AddressOf Me.MruEditStreetNameSecond_AddingMRUItem
                    ' Exceptions from filling either list are swallowed here, so a failure on the
                    ' first list still leaves the handlers restored.
                    Try
                        LoadStreetsIntoMruEdit(Me.cboStreetName, streetsDS, "StreetName")
                        LoadStreetsIntoMruEdit(Me.cboSecondStreet, streetsDS, "StreetName")
                    Catch ex2 As System.Exception
                    Finally
                        AddHandler Me.cboStreetName.AddingMRUItem, AddressOf Me.MruEditStreetName_AddingMRUItem
                        AddHandler Me.cboSecondStreet.AddingMRUItem, AddressOf Me.MruEditStreetNameSecond_AddingMRUItem
                    End Try
                End If
            End Using
        Catch tae As Threading.ThreadAbortException
            ' ignore these
        Catch exp As Exception
            LogError.Write("System error loading street source.",
                           "Streets were not loaded and you will not be able to select a street.",
                           "Please check the error below and try again.",
                           exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces an MRUEdit's items with one column of the first table. When called off the UI
    ''' thread, it re-runs itself through Invoke with the same arguments, so the list is always
    ''' changed on the control's own thread.
    ''' </summary>
    Private Sub LoadStreetsIntoMruEdit(ByVal tmpMru As MRUEdit, ByVal streetsDS As DataSet, columnName As String)
        If tmpMru.InvokeRequired Then
            tmpMru.Invoke(m_LoadStreetsIntoMruEdit, tmpMru, streetsDS, columnName)
        Else
            Dim tmp As Integer = 0
            ' The lock is on the control itself, so two fills of the same editor do not
            ' interleave; fills of different editors are not blocked.
            SyncLock (tmpMru)
                Try
                    ' A missing control or column name leaves the list untouched.
                    If tmpMru Is Nothing OrElse String.IsNullOrEmpty(columnName) Then
                        Exit Sub
                    End If

                    tmpMru.Properties.BeginUpdate()
                    tmpMru.Properties.Items.Clear()
                    ' Rows are added from last to first. Because t counts down, DoEvents runs
                    ' whenever t is a multiple of 1000; for example, 2500 rows give pauses at t =
                    ' 2000, 1000 and 0 to keep the UI responsive.
                    For t As Integer = streetsDS.Tables(0).Rows.Count - 1 To 0 Step -1
                        If ((t Mod 1000) = 0) Then
                            Application.DoEvents()
                        End If
                        tmpMru.Properties.Items.Add(streetsDS.Tables(0).Rows(t).Item(columnName))
                    Next
                    ' If an exception is thrown after BeginUpdate, EndUpdate is not reached; the
                    ' error is logged and the method exits.
                    tmpMru.Properties.EndUpdate()
                Catch ex As Exception
                    LogError.Write("System error loading street source.",
                                   "Streets were not loaded and you will not be able to select a street.",
                                   "Please check the error below and try again.",
                                   ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Builds an empty one-column table named StreetType, used as the data source when the street
    ''' type editor has none yet.
    ''' </summary>
    Private Function CreateStreetTypeDataTable() As DataTable
        Try

            Dim streetTypeDataTable As New DataTable
            Dim seetTypeColumn As New DataColumn("StreetType", GetType(String))
            streetTypeDataTable.Columns.Add(seetTypeColumn)
            Return streetTypeDataTable

        Catch exp As Exception
            LogError.Write("System error creating street type data source.",
                           "Street types were not loaded and you will not be able to select a street type.",
                           "Please check the error below and try again.",
                           exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads all the street types into the street type combo box
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadStreetTypes()

        Try

            ' Reuses the table already bound to the editor if there is one, so repeated loads
            ' refill the same table instead of creating a new one.
            Dim tmpStreetType As DataTable = TryCast(Me.cboStreetType.Properties.DataSource, DataTable)
            If tmpStreetType Is Nothing Then
                tmpStreetType = CreateStreetTypeDataTable()
                If Not tmpStreetType Is Nothing Then
                Else
                    Return
                End If
            End If

            ' Rows are cleared before refilling so that calling this again does not duplicate
            ' street types.
            tmpStreetType.Rows.Clear()
            Using streetTypesDS As DataSet = UBDRefExtended.SelectAllStreetTypes()

                If Not streetTypesDS Is Nothing Then
                    For Each dRow As DataRow In streetTypesDS.Tables(0).Rows
                        Dim row As DataRow = tmpStreetType.NewRow()
                        ' Values are trimmed; SetSiteAddress trims the saved street type the same
                        ' way so the two match.
                        row("StreetType") = dRow("StreetType").ToString.Trim
                        tmpStreetType.Rows.Add(row)
                    Next
                End If

            End Using
            Me.cboStreetType.Properties.DisplayMember = "StreetType"
            Me.cboStreetType.Properties.ValueMember = "StreetType"
            Me.cboStreetType.Properties.DataSource = tmpStreetType

            Me.cboCornerStreetType.Properties.DisplayMember = "StreetType"
            Me.cboCornerStreetType.Properties.ValueMember = "StreetType"
            ' The corner editor gets a copy so that the two editors are bound to separate tables.
            Me.cboCornerStreetType.Properties.DataSource = tmpStreetType.Copy()

        Catch exp As Exception
            LogError.Write("System error loading street types.",
                           "Street types were not loaded and you will not be able to select a street type.",
                           "Please check the error below and try again.",
                           exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub


    ''' <summary>
    ''' Loads all the suburbs into the suburb combo box
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSuburbs()

        Try

            ' Detached while the suburb list is filled; the Finally below reattaches it on every
            ' path, including the error path.
            RemoveHandler Me.cboSuburb.AddingMRUItem, AddressOf Me.MruEditSuburb_AddingMRUItem

            Using suburbDataSet As DataSet = UBDRefExtended.CreateSuburbDataSet()

                ' A dataset with no tables leaves the existing suburb items untouched; an empty
                ' first table clears the list.
                If Not suburbDataSet Is Nothing AndAlso suburbDataSet.Tables.Count > 0 Then
                    Dim columnName As String = "Suburb"

                    Me.cboSuburb.Properties.BeginUpdate()
                    Me.cboSuburb.Properties.Items.Clear()
                    ' As with streets, rows are added in reverse order.
                    For t As Integer = suburbDataSet.Tables(0).Rows.Count - 1 To 0 Step -1
                        Me.cboSuburb.Properties.Items.Add(suburbDataSet.Tables(0).Rows(t).Item(columnName))
                    Next
                    Me.cboSuburb.Properties.EndUpdate()

                End If

            End Using

        Catch exp As Exception
            LogError.Write("System error loading suburb source.",
                           "Suburbs were not loaded and you will not be able to select a suburb.",
                           "Please check the error below and try again.",
                           exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            AddHandler Me.cboSuburb.AddingMRUItem, AddressOf Me.MruEditSuburb_AddingMRUItem
        End Try

    End Sub

    ''' <summary>
    ''' Loads all the state into the state combo box
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub LoadState()
        Dim defaultState As State
        Try
            ' The data source is bound before any EditValue is set, so the default state below can
            ' resolve to its code.
            Me.cboState.Properties.DataSource = Library.DAL.State.SelectAllState.Tables(0)
            Me.cboState.Properties.ValueMember = "StateID"
            Me.cboState.Properties.DisplayMember = "StateCode"

            ' Only a new address (id zero or less) gets the default state; an existing address
            ' takes its state from SetSiteAddress.
            If m_siteAddressID <= 0 Then 'load default state
                defaultState = DAL.StateExtended.DefaultState
                If Not defaultState Is Nothing Then
                    Me.cboState.EditValue = defaultState.StateID
                End If
            End If


        Catch exp As Exception
            LogError.Write("System error loading states.",
                          "States were not loaded and you will not be able to select a state.",
                          "Please check the error below and try again.",
                          exp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

    End Sub
    ''' <summary>
    ''' Gets the Ubd Ref for the street name and suburb
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetUBDRef()
        ' Builds a UBD reference from the current street and suburb text, using empty strings for
        ' blank fields.
        Dim street As String = String.Empty
        Dim suburb As String = String.Empty
        If Not String.IsNullOrEmpty(Me.cboStreetName.Text) Then
            street = Me.cboStreetName.Text
        End If
        If Not String.IsNullOrEmpty(Me.cboSuburb.Text) Then
            suburb = Me.cboSuburb.Text
        End If

        ' Only the first returned row is used; if no rows come back, the existing reference text
        ' is kept.
        Using refDataset As DataSet = UBDRefExtended.SelectUBDRefByVars(street, suburb, "St")
            If Not refDataset Is Nothing AndAlso refDataset.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow = refDataset.Tables(0).Rows(0)
                ' The reference is Page, a space, then Loc1 and Loc2 joined; for example, page 12,
                ' Loc1 "B" and Loc2 "4" give "12 B4".
                Me.txtUbdRef.Text = row("Page") & " " & row("Loc1").ToString.Trim() & row("Loc2").ToString.Trim

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Applies contact permissions before initialization; hiding the contacts tab also makes
    ''' LoadContacts return early, so no contacts are loaded for users without view rights.
    ''' </summary>
    Private Sub AddEditSiteAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Security.HasViewPermission("SiteAddressContact", GlobalApp.UsUserID) Then
            tabContacts.PageVisible = False
        Else
            cmdAddContact.Enabled = Security.HasPermission("SiteAddressContact", "Add", GlobalApp.UsUserID)
            cmdDeleteContact.Enabled = Security.HasPermission("SiteAddressContact", "Delete", GlobalApp.UsUserID)

        End If
        DoInitialization()
    End Sub

    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click

        ' The same button adds when the id is zero or less and updates otherwise.
        If m_siteAddressID <= 0 Then
            AddSiteAddress()
        Else
            UpdateSiteAddress()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling every MRU addition stops typed text from being added to the street list; the
    ''' lists change only through the load code.
    ''' </summary>
    Private Sub MruEditStreetName_AddingMRUItem(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.AddingMRUItemEventArgs) Handles cboStreetName.AddingMRUItem
        e.Cancel = True
    End Sub
    Private Sub MruEditSuburb_AddingMRUItem(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.AddingMRUItemEventArgs) Handles cboSuburb.AddingMRUItem
        e.Cancel = True
    End Sub

    Private Sub MruEditStreetNameSecond_AddingMRUItem(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.AddingMRUItemEventArgs) Handles cboSecondStreet.AddingMRUItem
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' On leaving the street field, the suburb list is narrowed to suburbs for that street, and the
    ''' UBD reference is refreshed. Any error is swallowed, so leaving the field never shows a
    ''' message.
    ''' </summary>
    Private Sub MruEditStreetName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboStreetName.Leave
        Try
            Dim suburb As String = String.Empty
            If Not String.IsNullOrEmpty(Me.cboSuburb.Text) Then
                suburb = Me.cboSuburb.Text
            End If

            If Not String.IsNullOrEmpty(Me.cboStreetName.Text) Then
                Using ds As DataSet = UBDRefExtended.CreateSuburbByStreetNameDataSet(Me.cboStreetName.Text)
                    If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                        ' The handler is detached while refilling and restored in Finally even if
                        ' adding items fails.
                        RemoveHandler Me.cboSuburb.AddingMRUItem, AddressOf Me.MruEditSuburb_AddingMRUItem
                        Try
                            Me.cboSuburb.Properties.BeginUpdate()
                            Me.cboSuburb.Properties.Items.Clear()

                            For Each row As DataRow In ds.Tables(0).Rows()
                                Me.cboSuburb.Properties.Items.Add(row.Item("Suburb"))
                            Next

                            Me.cboSuburb.Properties.EndUpdate()
                        Catch exp As Exception
                        Finally
                            AddHandler Me.cboSuburb.AddingMRUItem, AddressOf Me.MruEditSuburb_AddingMRUItem
                        End Try

                        ' If exactly one suburb matches the street, it is selected automatically.
                        If Me.cboSuburb.Properties.Items.Count = 1 Then
                            Me.cboSuburb.EditValue = Me.cboSuburb.Properties.Items(0).ToString
                        End If
                    End If
                End Using

                ' Runs whenever the street text is not blank, even if no suburb data came back.
                Me.GetUBDRef()
            End If

        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the street Leave handler: it narrows the street list to the streets in the entered
    ''' suburb, auto-fills a single match and refreshes the UBD reference, swallowing any error.
    ''' </summary>
    Private Sub MruEditSuburb_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboSuburb.Leave
        Try
            Dim street As String = String.Empty
            If Not String.IsNullOrEmpty(Me.cboStreetName.Text) Then
                street = Me.cboStreetName.Text
            End If

            If Not String.IsNullOrEmpty(Me.cboSuburb.Text) Then

                Using ds As DataSet = UBDRefExtended.CreateStreetBySuburbNameDataSet(Me.cboSuburb.Text)
                    If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                        RemoveHandler Me.cboStreetName.AddingMRUItem, AddressOf Me.MruEditStreetName_AddingMRUItem
                        Try
                            Me.cboStreetName.Properties.BeginUpdate()
                            Me.cboStreetName.Properties.Items.Clear()
                            ' If the dataset is not treated as a collection, rows are added from
                            ' last to first from the StreetName column.
                            If TypeOf ds Is ICollection Then
                                Me.cboStreetName.Properties.Items.AddRange(CType(ds, ICollection))
                            Else
                                For t As Integer = ds.Tables(0).Rows.Count - 1 To 0 Step -1

                                    Me.cboStreetName.Properties.Items.Add(ds.Tables(0).Rows(t).Item("StreetName"))
                                Next
                            End If
                            Me.cboStreetName.Properties.EndUpdate()
                        Catch exp As Exception
                        Finally
                            AddHandler Me.cboStreetName.AddingMRUItem, AddressOf Me.MruEditStreetName_AddingMRUItem
                        End Try

                        ' A single matching street is written to Text rather than EditValue.
                        If Me.cboStreetName.Properties.Items.Count = 1 Then
                            Me.cboStreetName.Text = Me.cboStreetName.Properties.Items(0).ToString
                        End If
                    End If

                End Using

                Me.GetUBDRef()

            End If

        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the UBD reference on leaving the street number; the reference itself uses only the
    ''' street and suburb.
    ''' </summary>
    Private Sub txtStreetNo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStreetNo.Leave
        GetUBDRef()
    End Sub

    Private Sub memoNotes_TextChanged(sender As Object, e As EventArgs) Handles memoNotes.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the corner street name and type only while the corner box is ticked.
    ''' </summary>
    Private Sub checkCorner_CheckedChanged(sender As Object, e As EventArgs) Handles chkCorner.CheckedChanged
        If chkCorner.Checked Then
            Me.loCornerStreetName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.loCornerStreetType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            Me.loCornerStreetName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.loCornerStreetType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form is first shown: it hides the map search item and, when a copy was
    ''' requested with a positive source id, pulls data from that address.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Me.loSearchMap.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        If ShouldCopySiteAddress Then
            If mcopyFromSiteAddressID > 0 Then
                copySiteAddress(CInt(mcopyFromSiteAddressID))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copying brings over only the source address's contacts and extra-charges tab; the main
    ''' address fields are not filled from the source.
    ''' </summary>
    Private Sub copySiteAddress(ByVal siteAddressID As Integer)
        Try
            If siteAddressID > 0 Then
                ' isCopy zeroes each contact's id, so the copied contacts are later matched by
                ' tmp_id and treated as not yet saved.
                LoadContacts(siteAddressID, True)
                Dim address As SiteAddress = SiteAddress.SelectSiteAddress(siteAddressID)
                If Not address Is Nothing Then
                    showExtratab(address)
                End If
                address = Nothing
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the contacts for an address into m_Contacts and binds them to the grid. It does
    ''' nothing when the contacts tab is hidden, which leaves m_Contacts unset.
    ''' </summary>
    Private Sub LoadContacts(ByVal siteAddressID As Integer, isCopy As Boolean)
        If Not tabContacts.PageVisible Then Return
        m_Contacts = DAL.SiteAddressContact.allSiteAddressContacts(siteAddressID)
        ' tmp_id is added when it is missing, so rows without a database id can still be found by
        ' addOrUpdateContact.
        If Not m_Contacts.Columns.Contains("tmp_id") Then
            m_Contacts.Columns.Add("tmp_id", GetType(String))
        End If

        ' Each row gets a fresh GUID every time contacts are loaded.
        For Each row As DataRow In m_Contacts.Rows
            row("tmp_id") = Guid.NewGuid.ToString()
            If isCopy Then
                row("id") = 0
            End If
        Next


        griContact.DataSource = m_Contacts
    End Sub

    ''' <summary>
    ''' Opens the contact dialog for the current address and merges the result only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub cmdAddContact_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdAddContact.ItemClick
        Dim frmContact As New frmAddEditSiteAddressContact
        frmContact.Add(m_siteAddressID)
        If frmContact.ShowDialog = Windows.Forms.DialogResult.OK Then
            addOrUpdateContact(frmContact.contact)
        End If
        frmContact = Nothing
    End Sub
    ''' <summary>
    ''' Matches the contact to a row by Id when positive, otherwise by tmp_id; for example, Id 0
    ''' with Tmp_id "abc" uses the filter tmp_id='abc'.
    ''' </summary>
    Private Sub addOrUpdateContact(contact As SiteAddressContact)
        Dim rows As DataRow() = Nothing
        If contact.Id > 0 Then
            rows = m_Contacts.Select("Id=" & contact.Id)
        Else
            rows = m_Contacts.Select("tmp_id='" & contact.Tmp_id & "'")
        End If

        ' With no match, a new row is added carrying all fields, including the ids.
        If rows.Length = 0 Then
            Dim row As DataRow
            row = m_Contacts.NewRow()
            row("Name") = contact.Name
            row("Email") = contact.Email
            row("Phone") = contact.Phone
            row("Position") = contact.Position
            row("tmp_id") = contact.Tmp_id
            row("id") = contact.Id
            row("SiteAddressID") = contact.SiteAddressID
            row("SiteAddContactTags") = contact.SiteAddContactTags
            m_Contacts.Rows.Add(row)
        Else
            ' An existing row changes only its name, email, phone, position and tags; the first
            ' match is used and its ids are left unchanged.
            rows(0)("Name") = contact.Name
            rows(0)("Email") = contact.Email
            rows(0)("Phone") = contact.Phone
            rows(0)("Position") = contact.Position
            rows(0)("SiteAddContactTags") = contact.SiteAddContactTags
            ' AcceptChanges marks the updated row as unchanged in the table.
            rows(0).AcceptChanges()
        End If
    End Sub
End Class
