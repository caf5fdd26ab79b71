' A dialog lets the user pick an asset type and, optionally, one asset of that type, then hands
' the chosen IDs back to the caller. On Load it fills the type lookup from every Machine object.
' Each change of the selected type rebuilds the asset lookup from that machine's assets, labelling
' each asset with its make, model and year. OK checks that a type is chosen, stores its MachineID
' and, if an asset is picked, its IDAsset, then closes with DialogResult.OK. Cancel closes with
' DialogResult.Cancel, and failures are reported through LogError.Write rather than thrown.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AskForAssetInputDialog

#Region "Initialisation"

#Region "Properties"
    Private m_inputText As String
    Public Property InputText() As String
        Get
            Return m_inputText
        End Get
        Set(ByVal value As String)
            m_inputText = value
        End Set
    End Property

    ''' <summary>
    ''' This setter writes straight to the button, so it needs InitializeComponent to have run
    ''' already, which each constructor does.
    ''' </summary>
    Public WriteOnly Property SetOkButtonText() As String
        Set(ByVal value As String)
            btnOk.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Stays -1 until OK passes validation, so callers can treat -1 as "no type chosen", for
    ''' example after Cancel.
    ''' </summary>
    Private m_selectedAssetTypeID As Integer = -1
    Public ReadOnly Property SelectedAssetTypeID() As Integer
        Get
            Return m_selectedAssetTypeID
        End Get
    End Property

    ''' <summary>
    ''' Stays -1 when the user confirms with only a type selected, because the asset pick is
    ''' optional.
    ''' </summary>
    Private m_selectedIDAsset As Integer = -1
    Public ReadOnly Property SelectedIDAsset() As Integer
        Get
            Return m_selectedIDAsset
        End Get
    End Property

#End Region

#Region "Constructor"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so the designer controls exist before lInput
    ''' is written.
    ''' </summary>
    Public Sub New(ByVal _currentMessage As String)
        MyClass.New()
        lInput.Text = _currentMessage
    End Sub

    ''' <summary>
    ''' Builds on the message constructor, then puts the title in the window caption.
    ''' </summary>
    Public Sub New(ByVal _currentMessage As String, ByVal _title As String)
        MyClass.New(_currentMessage)
        Me.Text = _title
    End Sub

#End Region

#End Region

#Region "Methods"

    Private Sub OnOkClicked()
        Try
            ' The lookup is bound to a DataTable, so the selected row comes back as a DataRowView,
            ' and Nothing means no type is selected.
            Dim selectedAssetTypeDataRowView As DataRowView = Me.glueAssetType.GetSelectedDataRow
            If selectedAssetTypeDataRowView Is Nothing Then
                ' Flags the lookup and returns without setting DialogResult, so the dialog stays
                ' open for another try.
                Me.DxErrorProvider.SetError(Me.glueAssetType, "Please select an asset type.")
                Me.glueAssetType.Focus()
                Return
            End If
            ' Clears an error icon left by an earlier failed attempt.
            Me.DxErrorProvider.SetError(Me.glueAssetType, String.Empty)
            ' Reads the MachineID column, which is the ValueMember that LoadAssetTypes sets.
            Me.m_selectedAssetTypeID = CInt(selectedAssetTypeDataRowView.Row("MachineID"))
            Dim selectedAssetDataRowView As DataRowView = Me.glueAsset.GetSelectedDataRow
            If selectedAssetDataRowView IsNot Nothing Then
                Me.m_selectedIDAsset = CInt(selectedAssetDataRowView.Row("IDAsset"))
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error selecting asset type and asset.", "Selecting asset type and asset - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' The column names here must match those used in AddAssetTypeToDropDownDataSource and the
    ''' DisplayMember and ValueMember in LoadAssetTypes. On failure it returns Nothing, which
    ''' LoadAssetTypes checks for.
    ''' </summary>
    Private Function CreateAssetTypeDataSource() As DataTable
        Try
            Dim dt As DataTable = New DataTable("Machine")
            dt.Columns.Add(New DataColumn("MachineID", GetType(Int32)))
            dt.Columns.Add(New DataColumn("MachineName", GetType(String)))
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' If adding the row fails, the error is logged and the caller's loop goes on with the next
    ''' machine, so the list can come out shorter.
    ''' </summary>
    Private Sub AddAssetTypeToDropDownDataSource(ByRef dt As DataTable, machineID As Integer, machineName As String)
        Try
            Dim newRow As DataRow = dt.NewRow
            newRow.Item("MachineID") = machineID
            newRow.Item("MachineName") = machineName
            dt.Rows.Add(newRow)
        Catch ex As Exception
            LogError.Write("System error adding asset type to data table.", "Adding asset type to data table - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub LoadAssetTypes()
        Try
            Dim dt As DataTable = CreateAssetTypeDataSource()
            If dt Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was a problem and the assets type were not loaded.", "Load Asset Types")
                Return
            End If
            dt.Rows.Clear()
            Dim assetTypes As List(Of Machine) = Machine.getAllAsObjects
            ' With no machines, the method returns before binding, so the type lookup is left with
            ' no data source.
            If assetTypes Is Nothing OrElse assetTypes.Count = 0 Then
                Return
            End If
            For Each m As Machine In assetTypes
                AddAssetTypeToDropDownDataSource(dt, m.MachineID, m.MachineName)
            Next
            Me.glueAssetType.Properties.DataSource = dt
            Me.glueAssetType.Properties.DisplayMember = "MachineName"
            Me.glueAssetType.Properties.ValueMember = "MachineID"
            Me.glueAssetType.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Catch ex As Exception
            LogError.Write("System error loading asset types.", "Loading asset types - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' The AssetID column holds the composed display label rather than the raw asset ID, while
    ''' IDAsset is the key that OnOkClicked reads back.
    ''' </summary>
    Private Function CreateAssetsDataSource() As DataTable
        Try
            Dim dt As DataTable = New DataTable("Assets")
            dt.Columns.Add(New DataColumn("MachineID", GetType(Int32)))
            dt.Columns.Add(New DataColumn("MachineName", GetType(String)))
            dt.Columns.Add(New DataColumn("AssetID", GetType(String)))
            dt.Columns.Add(New DataColumn("IDAsset", GetType(Int32)))
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub AddAssetToDropDownDataSource(ByRef dt As DataTable, machineID As Integer, machineName As String, idAsset As Integer, assetID As String, makeName As String, modelName As String, year As String)
        Try
            Dim newRow As DataRow = dt.NewRow
            newRow.Item("MachineID") = machineID
            newRow.Item("MachineName") = machineName
            ' For example, asset "A12" with "Make: Cat", "Model: D6" and "2015" becomes "A12,
            ' Make: Cat, Model: D6, 2015". A missing year shows as "Year: N/A" instead.
            newRow.Item("AssetID") = assetID + ", " + makeName + ", " + modelName + ", " + year
            newRow.Item("IDAsset") = idAsset
            dt.Rows.Add(newRow)
        Catch ex As Exception
            LogError.Write("System error adding assets to data table.", "Adding assets to data table - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every type change and builds a new table each time, so assets from a previous type
    ''' never carry over.
    ''' </summary>
    Private Sub LoadAssets()
        Try
            Dim dt As DataTable = CreateAssetsDataSource()
            If dt Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was a problem and the assets were not loaded.", "Load Assets")
                Return
            End If
            dt.Rows.Clear()
            ' Without a selected type, 0 is passed to Machine.GetObject. If that returns Nothing,
            ' the method exits before binding and glueAsset keeps its previous data source.
            Dim assetTypeID As Integer = 0
            Dim assetTypeDataRowView As DataRowView = Me.glueAssetType.GetSelectedDataRow
            If assetTypeDataRowView IsNot Nothing Then
                assetTypeID = CInt(assetTypeDataRowView.Row("MachineID"))
            End If
            Dim m As Machine = Machine.GetObject(assetTypeID)
            If m Is Nothing Then
                Return
            End If
            ' Makes and models are loaded once per call, then matched to each asset by ID in
            ' memory instead of being looked up per asset.
            Dim makes As List(Of Make) = Make.getAllAsObjects
            Dim models As List(Of Model) = Model.getAllAsObjects
            Dim assets As List(Of Asset) = Asset.getByMachineID(m.MachineID, False)
            For Each a As Asset In assets
                Dim assetMakeID As Integer = a.MakeID
                Dim assetModelID As Integer = a.ModelID
                ' These placeholders remain when the lists are empty or no make or model matches
                ' the asset's ID.
                Dim makeName As String = "Make: N/A"
                Dim modelName As String = "Model: N/A"
                Dim assetYear As String = "Year: N/A"
                If makes IsNot Nothing AndAlso makes.Count > 0 Then
                    Dim assetMake As Make = makes.FirstOrDefault(Function(mk) mk.MakeID.Equals(assetMakeID))
                    If assetMake IsNot Nothing Then
                        makeName = "Make: " + assetMake.MakeName
                    End If
                End If
                If models IsNot Nothing AndAlso models.Count > 0 Then
                    Dim assetModel As Model = models.FirstOrDefault(Function(md) md.ModelID.Equals(assetModelID))
                    If assetModel IsNot Nothing Then
                        modelName = "Model: " + assetModel.ModelName
                    End If
                End If
                ' AndAlso short-circuits, so the numeric comparison only runs after the null and
                ' IsNumeric checks pass. A zero or negative year keeps the placeholder.
                If a.Year IsNot Nothing AndAlso IsNumeric(a.Year) AndAlso a.Year > 0 Then
                    assetYear = a.Year.ToString
                End If
                AddAssetToDropDownDataSource(dt, m.MachineID, m.MachineName, a.IDAsset, a.AssetID, makeName, modelName, assetYear)
            Next
            Me.glueAsset.Properties.DataSource = dt
            ' Displays the composed label while binding IDAsset as the value, so the user sees
            ' details and OnOkClicked gets the key.
            Me.glueAsset.Properties.DisplayMember = "AssetID"
            Me.glueAsset.Properties.ValueMember = "IDAsset"
            Me.glueAsset.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Catch ex As Exception
            LogError.Write("System error loading assets.", "Loading assets - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Control Methods"

    Private Sub AskForAssetInputDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only types load here; the asset lookup stays empty until a type selection raises
        ' EditValueChanged.
        LoadAssetTypes()
    End Sub

#End Region

#Region "Control Event Handlers"

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        OnOkClicked()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Returns Cancel without touching the selected IDs, so both stay at -1.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub glueAssetType_EditValueChanged(sender As Object, e As EventArgs) Handles glueAssetType.EditValueChanged
        ' Keeps the asset list in step with the chosen type; selecting a different type rebuilds
        ' it from that machine's assets.
        LoadAssets()
    End Sub

#End Region

End Class
