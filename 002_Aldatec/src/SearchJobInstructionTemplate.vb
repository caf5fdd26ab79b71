' A search dialog lets the user filter job instruction templates by machine, job type and name,
' tick rows in a grid, and hand the ticked template IDs back to the caller. On Load it fills the
' machine and job type dropdowns, each with a leading "-- ALL --" entry whose value is -1, and if
' the constructor supplied a positive ID it runs a search at once. Each search clears the table
' bound to the grid and refills it from the data set that JobInstructionTemplate returns. OK
' copies the JitID of every ticked row into a list the caller reads after the dialog closes, while
' Close returns Cancel.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class SearchJobInstructionTemplate
    ''' <summary>
    ''' Filled only by SelectAInstructionTemplate, which clears it first; the property returns this
    ''' same list instance, so the caller should read it after the dialog returns OK.
    ''' </summary>
    Dim m_jitIDs As List(Of Integer) = New List(Of Integer)()
    Public ReadOnly Property SelectedJobInstructionTemplateIDS As List(Of Integer)
        Get
            Return m_jitIDs
        End Get
    End Property

    ''' <summary>
    ''' -1 is the sentinel shared with the "-- ALL --" dropdown rows, so the default preselects that
    ''' entry; values passed to the constructor preselect the dropdowns instead.
    ''' </summary>
    Private m_assetTypeID As Integer = -1
    Private m_jobTypeID As Integer = -1

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Chaining to the parameterless constructor builds the designer controls first; the dropdowns
    ''' are not filled until Load, which then reads these fields.
    ''' </summary>
    Public Sub New(assetTypeID As Integer, jobTypeID As Integer)
        Me.New()
        m_assetTypeID = assetTypeID
        m_jobTypeID = jobTypeID
    End Sub

    Private Sub DoInitialization()
        ' Load all machines
        LoadAllAssetTypes()
        ' Load all job types
        LoadJobTypes()

        ' Only a positive ID starts a search, so with both at -1 the grid stays empty until the
        ' user searches; PerformClick runs the same handler as the button, which reads back the
        ' selections just set on the dropdowns.
        If Me.m_assetTypeID > 0 OrElse Me.m_jobTypeID > 0 Then
            cmdSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The column names MachineID and MachineName must match the ValueMember and DisplayMember set
    ''' in LoadAllAssetTypes and the column btnSearch_Click reads from the selected row.
    ''' </summary>
    Private Function CreateAssetsDataSource() As DataTable
        Dim dt As DataTable
        Dim IDColumn As DataColumn
        Dim machineNameColumn As DataColumn
        dt = New DataTable("AssetTypes")
        IDColumn = New DataColumn("MachineID", GetType(Int32))
        machineNameColumn = New DataColumn("MachineName", GetType(String))
        dt.Columns.Add(IDColumn)
        dt.Columns.Add(machineNameColumn)
        Return dt
    End Function

    ''' <summary>
    ''' A failure on one row is reported to the user and the caller's loop goes on to the next
    ''' machine.
    ''' </summary>
    Private Function AddNewAssetTypeToDataSource(ByRef dt As DataTable, machineID As Integer, machineName As String) As Boolean
        Try
            Dim dRow As DataRow = dt.NewRow()
            dRow("MachineID") = machineID
            dRow("MachineName") = machineName
            dt.Rows.Add(dRow)
        Catch ex As System.Exception
            LogError.Write("System error adding asset type details.", "Adding asset type details - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Function

    Private Sub LoadAllAssetTypes()
        Try
            Dim dt As DataTable = CreateAssetsDataSource()
            Dim machines As List(Of Machine) = Machine.getAllAsObjects()
            For Each m As Machine In machines
                AddNewAssetTypeToDataSource(dt, m.MachineID, m.MachineName)
            Next

            ' The "-- ALL --" row is inserted at position 0 after the machines are added so it
            ' shows first, and its -1 matches the default m_assetTypeID.
            Dim dRow As DataRow = dt.NewRow()
            dRow("MachineID") = -1
            dRow("MachineName") = "-- ALL --"
            dt.Rows.InsertAt(dRow, 0)

            cboMachine.Properties.DataSource = dt
            cboMachine.Properties.ValueMember = "MachineID"
            cboMachine.Properties.DisplayMember = "MachineName"
            ' Set after DataSource and ValueMember so the value can be matched against a row; an
            ' ID with no matching machine leaves nothing selected.
            cboMachine.EditValue = m_assetTypeID

        Catch ex As System.Exception
            LogError.Write("System error loading asset types.", "Loading asset types - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub LoadJobTypes()
        Try
            Dim types As List(Of JobType) = JobType.getAllAsObjects()
            ' With no job types the combo stays unbound and its EditValue stays Nothing, so
            ' btnSearch_Click falls back to -1.
            If types IsNot Nothing AndAlso types.Count > 0 Then
                ' The placeholder is inserted into the list returned by getAllAsObjects itself,
                ' giving the combo an entry whose JobTypeID of -1 matches the default m_jobTypeID.
                Dim allType = New JobType()
                allType.JobTypeID = -1
                allType.TypeCode = "-- ALL --"
                allType.TypeDescription = "-- ALL --"
                types.Insert(0, allType)

                cboJobType.Properties.DataSource = types
                cboJobType.Properties.DisplayMember = "TypeDescription"
                cboJobType.Properties.ValueMember = "JobTypeID"
                cboJobType.EditValue = m_jobTypeID
            End If
            types = Nothing
        Catch ex As Exception
            LogError.Write("System error loading job types.", "Job types were not loaded and you will not be able to select a job type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' IsSelected is the grid's tick column and is filled only here, not by the query; the other
    ''' six columns are copied by name from the query result.
    ''' </summary>
    Private Function CreateInstructionTemplateDataSource() As DataTable
        Dim dt As DataTable
        Dim colIsSelected As DataColumn
        Dim colJitID As DataColumn
        Dim colTemplateName As DataColumn
        Dim colAssetType As DataColumn
        Dim colJobTypeID As DataColumn
        Dim colMachineName As DataColumn
        Dim colTypeDescription As DataColumn
        Try
            dt = New DataTable("JobInstructionTemplate")
            colIsSelected = New DataColumn("IsSelected", GetType(Boolean))
            colJitID = New DataColumn("JitID", GetType(Int32))
            colTemplateName = New DataColumn("TemplateName", GetType(String))
            colAssetType = New DataColumn("AssetType", GetType(Int32))
            colJobTypeID = New DataColumn("JobTypeID", GetType(Int32))
            colMachineName = New DataColumn("MachineName", GetType(String))
            colTypeDescription = New DataColumn("TypeDescription", GetType(String))

            dt.Columns.Add(colIsSelected)
            dt.Columns.Add(colJitID)
            dt.Columns.Add(colTemplateName)
            dt.Columns.Add(colAssetType)
            dt.Columns.Add(colJobTypeID)
            dt.Columns.Add(colMachineName)
            dt.Columns.Add(colTypeDescription)
            Return dt
        Catch ex As System.Exception
            LogError.Write(ex)
            Return Nothing
        End Try
    End Function

    Private Function DoGridInitialization() As Boolean
        Try
            ' An existing bound table is kept rather than replaced, so the grid's column layout
            ' stays bound to the same object.
            Dim dt As DataTable = TryCast(gcTemplates.DataSource, DataTable)
            If dt Is Nothing Then
                dt = CreateInstructionTemplateDataSource()
                gcTemplates.DataSource = dt
            End If
            Return True
        Catch ex As System.Exception
            LogError.Write("System error generating template data source grid.", "Generating template data source grid - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every copied row starts unticked; if the source row lacks one of the six columns the error
    ''' is logged, False is returned and that row is skipped.
    ''' </summary>
    Private Function AddInstructionTemplateToDataSource(ByRef dt As DataTable, dRow As DataRow) As Boolean
        Try
            Dim rw As DataRow = dt.NewRow()
            rw("IsSelected") = False
            rw("JitID") = dRow("JitID")
            rw("TemplateName") = dRow("TemplateName")
            rw("AssetType") = dRow("AssetType")
            rw("JobTypeID") = dRow("JobTypeID")
            rw("MachineName") = dRow("MachineName")
            rw("TypeDescription") = dRow("TypeDescription")
            dt.Rows.Add(rw)
            Return True
        Catch ex As Exception
            LogError.Write(ex)
            Return False
        End Try
    End Function

    Public Sub GetTemplatesByAssetTypeAndJobType(assetTypeID As Integer, jobTypeID As Integer, TemplateName As String)
        Dim dt As DataTable
        Try
            dt = TryCast(gcTemplates.DataSource, DataTable)
            If dt Is Nothing Then
                dt = CreateInstructionTemplateDataSource()
                gcTemplates.DataSource = dt
            End If

            ' Clearing the bound table's rows also drops any ticks from the previous search, so OK
            ' only ever sees selections made on the current results.
            dt.Rows.Clear()
            ' The data set is disposed at the end of the Using block, which is safe because each
            ' row's values are copied into the grid's own table first.
            Using ds As DataSet = JobInstructionTemplate.SelectByAssetTypeAndJobType_WithDetails(assetTypeID, jobTypeID, TemplateName.Trim())
                ' Only the first table of the data set is read; a null or empty result leaves the
                ' grid empty.
                If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                    For Each rw As DataRow In ds.Tables(0).Rows
                        AddInstructionTemplateToDataSource(dt, rw)
                    Next
                End If
            End Using
            gcTemplates.DataSource = dt
        Catch ex As System.Exception
            LogError.Write("System error populating template grid.", "Populating template grid - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub SelectAInstructionTemplate()
        Try
            m_jitIDs.Clear()
            Dim dt As DataTable = TryCast(gcTemplates.DataSource, DataTable)
            If dt IsNot Nothing Then
                ' The filter expression matches only rows whose Boolean IsSelected is true;
                ' unticked rows hold False and are excluded.
                Dim filteredRows() As DataRow = dt.Select("IsSelected=true")
                For Each dr As DataRow In filteredRows
                    m_jitIDs.Add(CType(dr("JitID"), Integer))
                Next
            End If
            ' OK is returned even when nothing is ticked, in which case the caller receives an
            ' empty list.
            DialogResult = DialogResult.OK
            Close()
        Catch ex As System.Exception
            LogError.Write(ex)
        End Try
    End Sub

    Private Sub SearchJobInstructionTemplate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DoInitialization()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            Dim assetTypeID As Int32 = -1
            Dim jobTypeID As Int32 = -1
            ' The machine ID is taken from the selected data row, while the job type below comes
            ' straight from EditValue; with no selection each stays at -1.
            Dim assetTypeRow As DataRowView = CType(cboMachine.GetSelectedDataRow(), DataRowView)
            If assetTypeRow IsNot Nothing Then
                assetTypeID = CType(assetTypeRow.Row("MachineID"), Int32)
            End If

            If cboJobType.EditValue IsNot Nothing Then
                ' A value that cannot convert to Integer throws here and is reported by the
                ' handler below, so no search runs.
                jobTypeID = CType(cboJobType.EditValue, Integer)
            End If

            Me.GetTemplatesByAssetTypeAndJobType(assetTypeID, jobTypeID, txtTemplateName.Text.Trim())
        Catch ex As System.Exception
            LogError.Write("System error searching templates.", "Searching templates - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.SelectAInstructionTemplate()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' PostEditor pushes the checkbox value into the DataTable at once, so a tick in a cell
        ' that still has focus is seen by the IsSelected filter when OK is pressed.
        gvTemplates.PostEditor()
    End Sub

    ''' <summary>
    ''' Resets both dropdowns to their "-- ALL --" entries and clears the name, then searches, which
    ''' passes -1 for both IDs and an empty name.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.cboMachine.EditValue = -1
        Me.cboJobType.EditValue = -1
        Me.txtTemplateName.Text = ""
        Me.cmdSearch.PerformClick()
    End Sub
End Class
