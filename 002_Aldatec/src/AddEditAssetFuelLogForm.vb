Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors

''' <summary>
''' Adds or edits one fuel fill of an asset. An asset ID of 0 or less lets the user pick the asset;
''' a positive one fixes it. LastReading and ReadingCalc are worked out by the save from the
''' asset's earlier log.
''' </summary>
Public Class AddEditAssetFuelLogForm

    ''' <summary>
    ''' Add is the only value OnFormLoad tests for, so any other value takes the edit path and loads
    ''' the log named by m_assetFuelLogID.
    ''' </summary>
    Public Enum Operation
        Add = 0
        Edit
    End Enum

    Private m_operationType As Operation
    Private m_assetID As Integer
    Private m_assetFuelLogID As Integer
    ''' <summary>
    ''' Set by OnFormLoad to a new or loaded log. SaveFuelLog writes the editor values into it and
    ''' then stores the ID that the save returns.
    ''' </summary>
    Private m_assetFuelLogInfo As AssetFuelLog

    ''' <summary>
    ''' After an OK close this holds the saved log with its ID. Before the form loads it is Nothing.
    ''' </summary>
    Public ReadOnly Property CurrentAssetFuelLog() As AssetFuelLog
        Get
            Return m_assetFuelLogInfo
        End Get
    End Property

    ''' <summary>
    ''' This overload leaves m_assetFuelLogID at 0, so an Edit built with it asks
    ''' AssetFuelLog.GetObject for ID 0.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal assetID As Integer)
        InitializeComponent()
        m_operationType = tmOperation
        m_assetID = assetID
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal assetID As Integer, ByVal assetFuelLogID As Integer)
        Me.New(tmOperation, assetID)
        m_assetFuelLogID = assetFuelLogID
    End Sub

    Private Sub LoadLookups()
        Using ds As DataSet = Asset.SelectAll_WithDetails()
            ' Copy gives a table that belongs to no DataSet, so the lookup keeps its rows after
            ' the Using block disposes ds.
            Dim dt As DataTable = ds.Tables(0).Copy()
            ' This computed column gives the display text. ISNULL turns missing names into empty
            ' text, so asset 7 with machine Loader and no make or model shows "7, Loader, , ".
            dt.Columns.Add("AssetName", GetType(String), "AssetID + ', ' + ISNULL(MachineName, '') + ', ' + ISNULL(MakeName, '') + ', ' + ISNULL(ModelName, '')")
            lueAsset.Properties.DataSource = dt
        End Using
        lueAsset.Properties.DisplayMember = "AssetName"
        lueAsset.Properties.ValueMember = "IDAsset"

        lueFuelBrand.Properties.DataSource = FuelBrand.getAllAsObjects()
        lueFuelBrand.Properties.DisplayMember = "FuelBrandName"
        lueFuelBrand.Properties.ValueMember = "FuelBrandID"

        lueFuelType.Properties.DataSource = FuelType.getAllAsObjects()
        lueFuelType.Properties.DisplayMember = "FuelTypeName"
        lueFuelType.Properties.ValueMember = "FuelTypeID"
    End Sub

    Private Sub OnFormLoad()
        Try
            LoadLookups()
            ' The lookups are filled first so that the brand, type and asset IDs assigned below
            ' find their rows.
            If m_operationType = Operation.Add Then
                Me.Text = "Add Fuel Log"
                btnSave.Text = "&Add"
                dateFuel.DateTime = Now
                m_assetFuelLogInfo = New AssetFuelLog()
            Else
                Me.Text = "Edit Fuel Log"
                btnSave.Text = "&Update"
                m_assetFuelLogInfo = AssetFuelLog.GetObject(m_assetFuelLogID)
                If m_assetFuelLogInfo Is Nothing Then
                    XtraMessageBox.Show("The selected fuel log does not exist.", "Edit fuel log", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Sub skips the asset lock below, because the form is already closing.
                    Me.Close()
                    Exit Sub
                End If
                ' In Edit mode the stored log's asset replaces the constructor's asset ID. Any log
                ' with a positive AssetID therefore opens with the asset fixed.
                m_assetID = CInt(m_assetFuelLogInfo.AssetID)
                ' Optional values are copied only when present; otherwise the editor keeps the
                ' value it already had.
                If m_assetFuelLogInfo.FuelDate.HasValue Then dateFuel.DateTime = m_assetFuelLogInfo.FuelDate.Value
                spinReading.EditValue = m_assetFuelLogInfo.CurrentReading
                spinLitres.EditValue = m_assetFuelLogInfo.Litres
                spinCost.EditValue = m_assetFuelLogInfo.TotalCost
                If m_assetFuelLogInfo.FuelBrandId.HasValue Then lueFuelBrand.EditValue = m_assetFuelLogInfo.FuelBrandId.Value
                If m_assetFuelLogInfo.FuelTypeId.HasValue Then lueFuelType.EditValue = m_assetFuelLogInfo.FuelTypeId.Value
            End If

            If m_assetID > 0 Then
                lueAsset.EditValue = m_assetID
                lueAsset.Properties.ReadOnly = True
            End If
        Catch ex As Exception
            LogError.Write("System error loading fuel log.", "Loading fuel log - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Function FormIsValid() As Boolean
        ' All markers are cleared first so a corrected field loses its old message. Checking stops
        ' at the first failure, so one field is flagged per attempt.
        errorProvider.ClearErrors()
        If lueAsset.EditValue Is Nothing OrElse IsDBNull(lueAsset.EditValue) Then
            errorProvider.SetError(lueAsset, "Please select an asset.")
            Return False
        End If
        If spinReading.EditValue Is Nothing OrElse IsDBNull(spinReading.EditValue) Then
            errorProvider.SetError(spinReading, "Please enter the reading.")
            Return False
        End If
        ' Litres must be above zero, so 0 is rejected and 0.5 passes. The reading only has to be
        ' present, and cost, brand and type are optional.
        If spinLitres.EditValue Is Nothing OrElse IsDBNull(spinLitres.EditValue) OrElse CDec(spinLitres.EditValue) <= 0 Then
            errorProvider.SetError(spinLitres, "Please enter the litres.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the log and closes with OK; the form stays open when a field is missing.
    ''' </summary>
    Private Sub SaveFuelLog()
        Try
            If Not FormIsValid() Then Exit Sub

            With m_assetFuelLogInfo
                .AssetID = CLng(lueAsset.EditValue)
                .FuelDate = dateFuel.DateTime
                .CurrentReading = CDec(spinReading.EditValue)
                .Litres = CDec(spinLitres.EditValue)
                ' An empty optional editor is saved as Nothing, not 0. A blank cost gives
                ' TotalCost Nothing, while an entered 0 is stored as 0.
                .TotalCost = If(spinCost.EditValue Is Nothing OrElse IsDBNull(spinCost.EditValue), Nothing, CType(CDec(spinCost.EditValue), Decimal?))
                .FuelBrandId = If(lueFuelBrand.EditValue Is Nothing OrElse IsDBNull(lueFuelBrand.EditValue), Nothing, CType(CLng(lueFuelBrand.EditValue), Long?))
                .FuelTypeId = If(lueFuelType.EditValue Is Nothing OrElse IsDBNull(lueFuelType.EditValue), Nothing, CType(CLng(lueFuelType.EditValue), Long?))
            End With

            ' Writing the returned ID back means CurrentAssetFuelLog carries the row's ID after an
            ' add.
            m_assetFuelLogInfo.AssetFuelLogID = AssetFuelLog.Save(m_assetFuelLogInfo, GlobalApp.UsUserID)

            ' The caller sees OK only when the save returns. An exception is logged, and the form
            ' stays open for another try.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error saving fuel log.", "Saving fuel log - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub AddEditAssetFuelLogForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveFuelLog()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Nothing is saved, and any values already copied into m_assetFuelLogInfo by a failed save
        ' stay in it.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
