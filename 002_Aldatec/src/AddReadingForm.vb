' Records a numeric reading for an asset, either as a new record or by changing an existing one,
' and keeps the asset's own reading and the record flagged as current in step with it. On load,
' DoInitialization fills the asset-type dropdown and, when an asset or reading ID was passed in,
' preselects the type and the asset. Each selection change cascades through the EditValueChanged
' handlers: choosing a type rebuilds the asset list, and choosing an asset fetches its details and
' latest reading into shared fields. The update button then runs AddReading or UpdateReading,
' which validate the input, refuse a value below the asset's latest reading, save, and close with
' OK. Callers learn of the click through ReadingValueChanged and can read the edited record from
' CurrentReading.
Imports System
Imports System.Data
Imports System.Data.DataTable
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Aldatec.Library
Imports Aldatec.Library.Errors


Public Class AddReadingForm
    Inherits XtraForm


#Region "Enums"

    ''' <summary>
    ''' Selects which save path btnUpdate_Click runs and which captions DoInitialization sets; Add
    ''' is what the parameterless constructor leaves in place.
    ''' </summary>
    Public Enum Operation
        Add = 0
        Edit = 1
    End Enum

#End Region ' Enums'


#Region "Members"

    Private m_operationType As Operation
    ''' <summary>
    ''' Asset to preselect in Add mode; only a positive value triggers preselection, so the 0 left
    ''' by the parameterless constructor leaves both dropdowns free for the user.
    ''' </summary>
    Private m_idAsset As Integer
    ''' <summary>
    ''' ID of the record that GetReadingDetails loads in Edit mode; it stays 0 when the two-argument
    ''' constructor is used.
    ''' </summary>
    Private m_readingID As Integer

    ''' <summary>
    ''' The record being saved: created by AddReading once validation passes, or loaded from the
    ''' database in Edit mode and changed in place by UpdateReading.
    ''' </summary>
    Private m_readingInfo As Reading
    ''' <summary>
    ''' The asset's latest reading as found by LoadLastAvailableReading, used as the lower bound for
    ''' the entered value and stripped of its current flag after a save; Nothing when the asset has
    ''' no readings.
    ''' </summary>
    Private m_lastReadingInfo As Reading
    ''' <summary>
    ''' Details of the selected asset; the save paths copy the new value into its Reading before
    ''' pushing it to the asset record.
    ''' </summary>
    Private m_currentAssetInfo As Asset

#End Region ' Members'


#Region "Events"

    ''' <summary>
    ''' Raised after every click on the update button, including clicks where validation or the
    ''' lower-bound check stopped the save, so a handler cannot assume a record was written.
    ''' </summary>
    Public Event ReadingValueChanged()

#End Region ' Events'


#Region "Properties"

    ''' <summary>
    ''' In Add mode this is set as soon as validation passes, so it can hold a value that was then
    ''' rejected as too low.
    ''' </summary>
    Public ReadOnly Property CurrentReading() As Reading
        Get
            Return m_readingInfo
        End Get
    End Property

#End Region ' Properties'


#Region "Constructors"

    Public Sub New()
        InitializeComponent()

        ' Without an asset ID the form opens in Add mode with nothing preselected, because
        ' m_idAsset stays 0.
        m_operationType = Operation.Add
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal idAsset As Integer)
        ' Chaining to the parameterless constructor runs InitializeComponent before the fields are
        ' set; nothing reads them until the Load event.
        Me.New()

        m_operationType = tmOperation
        m_idAsset = idAsset
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal idAsset As Integer, ByVal readingID As Integer)
        Me.New(tmOperation, idAsset)

        m_readingID = readingID
    End Sub

#End Region ' Constructors'


#Region "Methods"

    '---------------------------------------------------------------------------------------------------
    Private Sub AddReading()
        ' Add-mode save: validate, build a new record from the controls, check it against the
        ' latest reading, then save it, update the asset and move the current flag.
        Try
            ' Validation marks and focuses the offending control and returns early, leaving the
            ' form open for correction.
            If Not IsFormValid() Then Return

            'Create new reading
            m_readingInfo = New Reading()
            ' The asset ID comes from the dropdown's value member, IDAsset, so it matches the
            ' asset the user picked or the one preselected on load.
            m_readingInfo.IDAsset = glueAsset.EditValue


            'Set values
            If (String.IsNullOrEmpty(txtReading.Text) OrElse Not IsNumeric(txtReading.Text)) Then
                'Set 0 in case no value or not a double
                m_readingInfo.ReadingValue = 0
            Else
                ' Text that is blank or fails IsNumeric is stored as 0, and anything else is
                ' parsed as a double. IsFormValid already rejects empty text, so the zero path is
                ' reached by text such as spaces or letters.
                m_readingInfo.ReadingValue = Double.Parse(txtReading.Text)
            End If


            'Check if new reading entered is less then the last reading available or not
            If (Not m_lastReadingInfo Is Nothing) Then

                ' Readings may only stay level or rise. With a latest reading of 1500, entering
                ' 1500 or 1600 is accepted, while 1450 shows this message quoting 1500 and leaves
                ' the dialog open with nothing saved.
                If (m_readingInfo.ReadingValue < m_lastReadingInfo.ReadingValue) Then

                    XtraMessageBox.Show("Value entered cannot be less than the previous asset reading (" _
                                        + m_lastReadingInfo.ReadingValue.ToString() + ")", _
                                        "Wrong reading value", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Returning here skips saving and closing, although m_readingInfo already
                    ' holds the rejected value.
                    Return
                Else
                    'mark new reading as the current reading
                    m_readingInfo.IsCurrent = True

                    'Save new reading
                    Reading.Save(m_readingInfo, GlobalApp.UsUserID)

                    'update current asset reading
                    m_currentAssetInfo.Reading = CDec(m_readingInfo.ReadingValue)


                    ' Order of writes: the new record is saved first, then the asset row gets the
                    ' same value, and only then is the previous record's flag cleared. An
                    ' exception at any step is logged by the catch block and the dialog stays
                    ' open.
                    Asset.updateReading(m_currentAssetInfo.IDAsset, _
                                        m_currentAssetInfo.Reading.Value, _
                                        GlobalApp.UsUserID, _
                                        False)

                    If Not m_lastReadingInfo Is Nothing Then
                        'Mark previous asset reading not as current
                        m_lastReadingInfo.IsCurrent = False
                        ' The flag moves from the previous record to the one just saved.
                        Reading.updateCurrent(m_lastReadingInfo.ReadingID, False)
                    End If


                    'dialog won't be closed unless data is valid, the form should be closed to avoid duplicates
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ' Closing with OK right after the save stops a second click from inserting the
                    ' same reading again.
                    Me.Close()
                End If
            Else
                'mark new reading as the current reading
                m_readingInfo.IsCurrent = True

                'Save new reading
                Reading.Save(m_readingInfo, GlobalApp.UsUserID)

                'update current asset reading
                m_currentAssetInfo.Reading = CDec(m_readingInfo.ReadingValue)


                ' With no earlier reading there is no lower bound, so any value, including 0 from
                ' non-numeric text, is saved and copied to the asset.
                Asset.updateReading(m_currentAssetInfo.IDAsset, _
                                    m_currentAssetInfo.Reading.Value, _
                                    GlobalApp.UsUserID, _
                                    False)

                If Not m_lastReadingInfo Is Nothing Then
                    'Mark previous asset reading not as current
                    m_lastReadingInfo.IsCurrent = False
                    Reading.updateCurrent(m_lastReadingInfo.ReadingID, False)
                End If


                'dialog won't be closed unless data is valid, the form should be closed to avoid duplicates
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            ' Any exception during validation or saving is logged and shown to the user; the
            ' dialog stays open and no result is set.
            LogError.Write("System error adding reading.",
                            "Adding reading - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                            ex,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateReading()
        ' Edit-mode save: same steps as AddReading, but it changes the loaded record instead of
        ' creating one, and it compares against the latest reading only when that is a different
        ' record.
        Try
            'Check first if form is valid or not
            If Not IsFormValid() Then Return

            ' Guards Edit mode when GetReadingDetails found no record for m_readingID.
            If (m_readingInfo Is Nothing) Then
                XtraMessageBox.Show("The selected asset reading does not exist.",
                                    "Update asset reading",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            'Set reading value based on text
            If (String.IsNullOrEmpty(txtReading.Text) OrElse Not IsNumeric(txtReading.Text)) Then
                'Set 0 in case no value or not a double
                m_readingInfo.ReadingValue = 0
            Else
                ' Same conversion as in AddReading: blank or non-numeric text becomes 0, and
                ' anything else is parsed as a double.
                m_readingInfo.ReadingValue = Double.Parse(txtReading.Text)
            End If


            'Check if new reading entered is less then the last reading available or not
            If (Not m_lastReadingInfo Is Nothing AndAlso m_lastReadingInfo.ReadingID <> m_readingInfo.ReadingID) Then

                If (m_readingInfo.ReadingValue < m_lastReadingInfo.ReadingValue) Then

                    XtraMessageBox.Show("Value entered cannot be less than the previous asset reading (" _
                                        + m_lastReadingInfo.ReadingValue.ToString() + ")", _
                                        "Wrong reading value", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Return
                Else

                    'Update new reading
                    m_readingInfo.IsCurrent = True
                    ' Setting IsCurrent makes the edited record the current one, even when it was
                    ' an older entry.
                    Reading.Save(m_readingInfo, GlobalApp.UsUserID)

                    'Update current asset reading
                    m_currentAssetInfo.Reading = CDec(m_readingInfo.ReadingValue)


                    Asset.updateReading(m_currentAssetInfo.IDAsset, _
                                        m_currentAssetInfo.Reading.Value, _
                                        GlobalApp.UsUserID, _
                                        False)

                    'Update last reading
                    m_lastReadingInfo.IsCurrent = False
                    ' The latest record loses its current flag because the edited record has just
                    ' taken it over.
                    Reading.updateCurrent(m_lastReadingInfo.ReadingID, m_lastReadingInfo.IsCurrent)

                    'Set the dialog result and close the form
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                End If

            Else
                'Update new reading
                m_readingInfo.IsCurrent = True
                ' Reached when the edited record is itself the current one, or when the asset has
                ' no reading at all; the value is saved without a lower-bound check.
                Reading.Save(m_readingInfo, GlobalApp.UsUserID)

                'Update current asset reading
                m_currentAssetInfo.Reading = CDec(m_readingInfo.ReadingValue)
                Asset.updateReading(m_currentAssetInfo.IDAsset, _
                                    m_currentAssetInfo.Reading.Value, _
                                    GlobalApp.UsUserID, _
                                    False)

                'Update last reading
                If Not m_lastReadingInfo Is Nothing AndAlso m_lastReadingInfo.ReadingID <> m_readingInfo.ReadingID Then
                    ' Re-checking the ID stops the edited record from clearing its own current
                    ' flag right after setting it.
                    m_lastReadingInfo.IsCurrent = False
                    Reading.updateCurrent(m_lastReadingInfo.ReadingID, m_lastReadingInfo.IsCurrent)
                End If

                'Set the dialog result and close the form
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        Catch ex As Exception
            LogError.Write("System error updating asset reading.",
                            "Updating asset reading - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                            ex,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Locks both dropdowns and the value box and disables saving, while Cancel still closes the
    ''' form; it is public, so a caller can also open the dialog read-only.
    ''' </summary>
    Public Sub SetViewOnly()
        glueAssetType.Properties.ReadOnly = True

        glueAsset.Properties.ReadOnly = True

        txtReading.Properties.ReadOnly = True

        btnUpdate.Enabled = False
    End Sub

    Private Sub DoInitialization()
        Try
            'Load asset types.
            LoadAssetTypes()

            ' The asset-type list is already loaded at this point, so a preselected type can be
            ' matched against its rows.
            If (m_operationType = Operation.Add) Then
                Me.Text = "Add Reading"
                btnUpdate.Text = "&Add"

                ' Assigning the type triggers LoadAssets, which fills the asset list. Assigning
                ' the asset then triggers LoadLastAvailableReading, which fetches the asset again
                ' and prefills the value box with its latest reading.
                If m_idAsset <> 0 AndAlso m_idAsset > 0 Then
                    m_currentAssetInfo = Asset.GetObject(m_idAsset)
                    If (Not m_currentAssetInfo Is Nothing) Then
                        'Set asset type value to asset's type
                        glueAssetType.EditValue = m_currentAssetInfo.MachineID

                        'Set asset value to the asset selected
                        glueAsset.EditValue = m_currentAssetInfo.IDAsset

                        'Disable now asset type and asset drop down lists
                        glueAssetType.Enabled = False
                        ' Locking the dropdowns keeps the chosen asset fixed; if the asset cannot
                        ' be found, the lists stay editable for a manual choice.
                        glueAsset.Enabled = False
                    End If
                End If
            Else
                Me.Text = "Edit Reading"
                btnUpdate.Text = "&Update"

                'Load reading details
                GetReadingDetails()

                ' Users without edit permission on readings still see the loaded values but cannot
                ' save changes.
                If Not Aldatec.Library.NewSecurity.Security.HasEditPermission("Reading", 0) Then SetViewOnly()
            End If

        Catch ex As Exception
            LogError.Write("System error initializing reading form.",
                            "Initializing reading form - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                            ex,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order (type, asset, value text, asset details) and stop at the first
    ''' failure, so at most one new error marker appears per attempt; each check that passes clears
    ''' a marker left by an earlier attempt.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        ' Never changed: every early Return hands back False, and only the final line returns
        ' True.
        Dim isValid As Boolean = False

        'Validate asset type 
        If glueAssetType.EditValue Is Nothing Then
            errorProvider.SetError(glueAssetType, "Please select an asset type.")
            glueAssetType.Focus()

            Return isValid
        Else
            errorProvider.SetError(glueAssetType, String.Empty)
        End If


        'Validate asset
        If glueAsset.EditValue Is Nothing Then
            errorProvider.SetError(glueAsset, "Please select an asset.")
            glueAsset.Focus()

            Return isValid
        Else
            errorProvider.SetError(glueAsset, String.Empty)
        End If

        'Validate reading value
        If (txtReading.Text.Length = 0) Then
            ' Only empty text is caught here; text that is present but not numeric passes and is
            ' later stored as 0 by the save methods.
            errorProvider.SetError(txtReading, "Reading value may not be blank.")
            txtReading.Focus()

            Return isValid
        Else
            errorProvider.SetError(txtReading, String.Empty)
        End If


        ' Filled by LoadLastAvailableReading or GetReadingDetails, and left Nothing when the asset
        ' lookup failed; the save paths write into it, so they must not run without it.
        If (m_currentAssetInfo Is Nothing) Then
            XtraMessageBox.Show("Please select another asset, as the current asset details cannot be retrieved.")
            Return isValid
        End If


        Return True
    End Function

    Private Sub GetReadingDetails()
        ' Loads the record for Edit mode and selects its asset. The type is assigned first so
        ' LoadAssets fills the asset list, then the asset, whose change runs
        ' LoadLastAvailableReading and overwrites the value box; the record's own value is written
        ' last so it is what the box shows.
        Try
            m_readingInfo = Reading.GetObject(m_readingID)

            If (Not m_readingInfo Is Nothing) Then

                'Get the selected asset details
                m_currentAssetInfo = Asset.GetObject(m_readingInfo.IDAsset)

                If (m_currentAssetInfo Is Nothing) Then
                    XtraMessageBox.Show("There was an error and the current asset details couldn't be retrieved!.",
                                        "Asset details",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)

                    ' With the asset selection cleared, IsFormValid blocks any save.
                    glueAsset.EditValue = Nothing
                    Return
                End If

                'Set asset type value to asset's type
                glueAssetType.EditValue = m_currentAssetInfo.MachineID

                'Set asset value
                glueAsset.EditValue = m_currentAssetInfo.IDAsset

                'Disable asset type and asset drop down lists
                glueAssetType.Enabled = False
                glueAsset.Enabled = False

                'Set reading value
                txtReading.Text = m_readingInfo.ReadingValue

            Else
                XtraMessageBox.Show("Could not load asset reading details.")
                ' DialogResult None keeps the form open with empty fields; a later click makes
                ' UpdateReading report the missing record.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
            End If
        Catch ex As Exception
            LogError.Write("System error loading asset reading details.",
                            "Loading asset reading details - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                            ex,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub LoadLastAvailableReading()
        ' Runs on every change of asset selection: it resets the lower bound, reloads the asset
        ' details and prefills the value box, so the user starts from the latest known reading.
        Try
            'Clear last reading value
            m_lastReadingInfo = Nothing
            Dim idAsset As Integer = 0
            ' GetSelectedDataRow returns the bound row as a DataRowView; when no row is selected,
            ' the ID stays 0 and is passed to the lookup as is.
            Dim selectedAssetRow As DataRowView = CType(glueAsset.GetSelectedDataRow(), DataRowView)

            If (Not selectedAssetRow Is Nothing) Then
                idAsset = selectedAssetRow("IDAsset")
            End If


            'Get the selected asset details
            m_currentAssetInfo = Asset.GetObject(idAsset)

            If (m_currentAssetInfo Is Nothing) Then
                XtraMessageBox.Show("There was an error and the current asset details couldn't be retrieved!.",
                                    "Asset details",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)

                ' Clearing the selection changes EditValue, which raises EditValueChanged and runs
                ' this method again with no row selected.
                glueAsset.EditValue = Nothing
                Return
            End If

            'Load current reading value
            Dim currentSelectedReadingInfo As Reading = Reading.SelectCurrentByIDAsset_WithDetails(idAsset)


            ' The record flagged current is preferred. Only when none is flagged is the asset's
            ' last reading used, and with neither the box is set to 0 and no lower bound applies.
            If (Not currentSelectedReadingInfo Is Nothing) Then
                m_lastReadingInfo = currentSelectedReadingInfo
                ' The Double is converted implicitly to text, so a stored 1500 shows as "1500".
                txtReading.Text = m_lastReadingInfo.ReadingValue
            Else
                'Get last available reading for the selected asset
                Dim lastReadingInfo As Reading = Reading.getLastReadingByAssetID(idAsset)

                If (Not lastReadingInfo Is Nothing) Then
                    m_lastReadingInfo = lastReadingInfo
                    txtReading.Text = m_lastReadingInfo.ReadingValue
                Else
                    'Reset reading value
                    txtReading.Text = 0
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error loading last reading.",
                            "Loading last reading - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                            ex,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------
    '***************************************************************************************************
    '***************************************************************************************************
    Private Function CreateAssetTypeDataSource() As DataTable
        ' Builds the empty two-column table (ID as value, name for display) that LoadAssetTypes
        ' fills and binds; on failure it returns Nothing, which the caller reports to the user.
        Try
            'DataTable für Anzeige in Combobox
            Dim dtMachines As DataTable = New DataTable("Machine")
            dtMachines.Columns.Add(New DataColumn("MachineID", GetType(Integer)))
            dtMachines.Columns.Add(New DataColumn("MachineName", GetType(String)))

            Return dtMachines

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------
    '***************************************************************************************************
    '***************************************************************************************************
    Private Sub AddAssetTypeToDropDownDataSource(ByRef dt As DataTable, ByVal machineID As Integer, ByVal machineName As String)
        ' Appends one type row; a failure is logged, and the loop in LoadAssetTypes goes on with
        ' the next item.
        Try
            'DataTable für Anzeige in Combobox
            Dim drGiven As DataRow = dt.NewRow
            drGiven("MachineID") = machineID
            drGiven("MachineName") = machineName
            dt.Rows.Add(drGiven)

        Catch ex As Exception
            LogError.Write("System error adding asset type to data table.",
                           "Adding asset type to data table - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex,
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------
    '***************************************************************************************************
    '***************************************************************************************************
    Private Sub LoadAssetTypes()
        Dim dt As DataTable

        Try
            dt = CreateAssetTypeDataSource()

            If (dt Is Nothing) Then
                XtraMessageBox.Show("There was a problem and the assets type were not loaded.", "Load Asset Types")
                Return
            End If

            dt.Rows.Clear()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Daten laden in dt
            Dim machinesList As List(Of Machine) = Machine.getAllAsObjects
            ' With no machine list, or an empty one, the method returns before binding, so the
            ' dropdown keeps whatever data source it had.
            If (machinesList Is Nothing) Then
                Return
            End If

            If (machinesList.Count = 0) Then
                Return
            End If


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Daten in Liste laden
            For Each machineInfo As Machine In machinesList
                AddAssetTypeToDropDownDataSource(dt, machineInfo.MachineID, machineInfo.MachineName)
            Next


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'GridLookupEditItem auf neue Datenquelle umstellen
            glueAssetType.Properties.DataSource = dt
            ' The grid shows MachineName while EditValue holds MachineID, which is why
            ' DoInitialization and GetReadingDetails can assign an asset's MachineID directly.
            glueAssetType.Properties.DisplayMember = "MachineName"
            glueAssetType.Properties.ValueMember = "MachineID"

            glueAssetType.Properties.BestFitMode = BestFitMode.BestFitResizePopup

        Catch ex As Exception
            LogError.Write("System error loading asset types.",
                           "Loading asset types - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex,
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


    '---------------------------------------------------------------------------------------------------
    '***************************************************************************************************
    '***************************************************************************************************
    Private Function CreateAssetsDataSource() As DataTable
        ' Table for the asset dropdown: the machine columns repeat the selected type, AssetID
        ' holds the combined display text, and IDAsset holds the value.
        Try
            'DataTable für Anzeige in Combobox
            Dim dtAssets As DataTable = New DataTable("Assets")
            dtAssets.Columns.Add(New DataColumn("MachineID", GetType(Integer)))
            dtAssets.Columns.Add(New DataColumn("MachineName", GetType(String)))
            dtAssets.Columns.Add(New DataColumn("AssetID", GetType(String)))
            dtAssets.Columns.Add(New DataColumn("IDAsset", GetType(Integer)))
            Return dtAssets

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------

    Private Sub AddAssetToDropDownDataSource(ByRef dt As DataTable,
                                             ByVal machineID As Integer, ByVal machineName As String,
                                             ByVal idAsset As Integer, ByVal assetID As String,
                                             ByVal makeName As String, ByVal modelName As String,
                                             ByVal year As String)
        Try
            'DataTable für Anzeige in Combobox
            Dim drGiven As DataRow = dt.NewRow
            drGiven("MachineID") = machineID
            drGiven("MachineName") = machineName
            ' For asset ID "A-12", a matched make shown as "Make: X", no matched model and year
            ' 2015, the row text is "A-12, Make: X, Model: N/A, 2015".
            drGiven("AssetID") = ("" + assetID) & ", " + makeName & ", " + modelName & ", " & year

            drGiven("IDAsset") = idAsset
            dt.Rows.Add(drGiven)

        Catch ex As Exception
            LogError.Write("System error adding assets to data table.",
                           "Adding assets to data table - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex,
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    '***************************************************************************************************
    '***************************************************************************************************
    Private Sub LoadAssets()
        Dim dt As DataTable

        Try
            ' Rebuilt from scratch each time the type selection changes, so assets of a previously
            ' selected type disappear from the list.
            dt = CreateAssetsDataSource()

            If (dt Is Nothing) Then
                XtraMessageBox.Show("There was a problem and the assets were not loaded.",
                                    "Load Assets")
                Return
            End If

            dt.Rows.Clear()

            'Get selected asset type and load assets for that selected type
            Dim idMachine As Integer = 0
            ' With no type row selected, idMachine stays 0 and is passed to the lookup below.
            Dim selectedMachineRow As DataRowView = CType(glueAssetType.GetSelectedDataRow(), DataRowView)

            If (Not selectedMachineRow Is Nothing) Then
                idMachine = selectedMachineRow.Row("MachineID")
            End If


            ' When the type lookup finds nothing, the method returns without rebinding, and the
            ' asset dropdown keeps its previous list.
            Dim selectedMachine As Machine = Machine.GetObject(idMachine)
            If (selectedMachine Is Nothing) Then
                Return
            End If

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Load additional Lists to retrieve some info
            Dim makes As List(Of Make) = Make.getAllAsObjects()
            Dim models As List(Of Model) = Model.getAllAsObjects()


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim assetsList As List(Of Asset) = Asset.getByMachineID(selectedMachine.MachineID, False)
            ' These placeholders keep the display text's shape when a make, model or year is
            ' missing.
            Dim defaultMakeString As String = "Make: N/A"
            Dim defaultModelString As String = "Model: N/A"
            Dim defaultYearString As String = "Year: N/A"


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Daten Laden in dt
            For Each assetInfo As Asset In assetsList
                Dim assetMakeID As Integer = assetInfo.MakeID
                Dim assetModelID As Integer = assetInfo.ModelID
                Dim stMake As Make = Nothing, stModel As Model = Nothing
                Dim stMakeName As String = defaultMakeString, stModelName As String = defaultModelString
                Dim stYear As String = defaultYearString

                'Load Make
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                'Das passende Make suchen zu der MakeID
                If Not makes Is Nothing AndAlso makes.Count > 0 Then
                    ' FirstOrDefault takes the first make whose ID matches and yields Nothing when
                    ' none does, which keeps the placeholder.
                    stMake = makes.FirstOrDefault(Function(makeItem) makeItem.MakeID.Equals(assetMakeID))
                    If Not stMake Is Nothing Then
                        stMakeName = "Make: " + stMake.MakeName
                    End If
                End If

                'Load model
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                'Das passende Model suchen zu der ModelID
                If Not models Is Nothing AndAlso models.Count > 0 Then
                    ' Same matching as for makes, by model ID.
                    stModel = models.FirstOrDefault(Function(modelItem) modelItem.ModelID.Equals(assetModelID))
                    If Not stModel Is Nothing Then
                        stModelName = "Model: " + stModel.ModelName
                    End If
                End If

                'Load Year
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                If (Not assetInfo.Year Is Nothing AndAlso IsNumeric(assetInfo.Year) AndAlso assetInfo.Year > 0) Then
                    ' The year counts only when it is present, numeric and positive, so a year of
                    ' 0 still shows "Year: N/A".
                    stYear = assetInfo.Year.ToString()
                End If

                ' Each row repeats the selected type's ID and name alongside the asset's own
                ' values.
                AddAssetToDropDownDataSource(dt, selectedMachine.MachineID, selectedMachine.MachineName, assetInfo.IDAsset, assetInfo.AssetID,
                                             stMakeName, stModelName, stYear)

            Next


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Item auf neue Datenquelle umstellen
            glueAsset.Properties.DataSource = dt
            ' EditValue holds IDAsset, which AddReading copies into the new record and
            ' LoadLastAvailableReading reads back from the selected row.
            glueAsset.Properties.DisplayMember = "AssetID"
            glueAsset.Properties.ValueMember = "IDAsset"

            glueAsset.Properties.BestFitMode = BestFitMode.BestFitResizePopup

        Catch ex As Exception
            LogError.Write("System error loading assets.",
                           "Loading assets - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex,
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region ' Methods'


#Region "EventHandlers"

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub AddReadingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on Load, after every constructor has stored its arguments, so the operation and IDs
        ' are in place before any control is filled.
        DoInitialization()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        If (m_operationType = Operation.Add) Then
            AddReading()
        Else
            UpdateReading()
        End If

        ' By the time this fires the form may already be closed with OK, or still open after a
        ' rejected value.
        RaiseEvent ReadingValueChanged()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting the result explicitly lets a caller using ShowDialog tell a cancel from a save.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub glueAssetType_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glueAssetType.EditValueChanged
        ' A new type invalidates the asset list, so the list is rebuilt for that type.
        LoadAssets()
    End Sub

    Private Sub glueAsset_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glueAsset.EditValueChanged
        ' The selected asset drives the lower bound and the prefilled value, so both reload on
        ' every change, including changes made in code during initialization.
        LoadLastAvailableReading()
    End Sub

#End Region ' EventHandlers'

End Class
