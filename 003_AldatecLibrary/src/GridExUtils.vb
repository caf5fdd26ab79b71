' Builds a read-only DevExpress grid for a job list, and fills a DataTable whose column names
' match that grid's FieldName values, so a table from the loaders lines up with the grid's columns
' by name. CreateJobsGrid creates a GridControl with one GridView and a fixed set of columns and
' editors. GenerateJobDataTableStructure defines the matching schema. The two Load functions copy
' the first table of a DataSet into a freshly generated table and work out a warning-icon value
' for each row. Failures are logged or shown to the user, and the functions return Nothing or
' False instead of throwing.
Imports System.Data.SqlClient

Public Class GridExUtils

#Region "Generate Structures"

    ''' <summary>
    ''' Convenience overload that passes String.Empty as the layout to the full builder. It returns
    ''' whatever that builder returns, including Nothing when construction fails.
    ''' </summary>
    Public Shared Function CreateJobsGrid() As DevExpress.XtraGrid.GridControl
        Return CreateJobsGrid(String.Empty)
    End Function

    ''' <summary>
    ''' Builds a brand-new GridControl on each call. If any exception is thrown, it logs the message
    ''' and stack trace and returns Nothing, so callers must check for Nothing before adding or
    ''' binding the grid.
    ''' </summary>
    Public Shared Function CreateJobsGrid(ByVal layout As String) As DevExpress.XtraGrid.GridControl
        Try
            ' The columns are locals. Once they are added to the GridView's Columns collection,
            ' the view is the only thing holding them.
            Dim colIconWorkSheet As DevExpress.XtraGrid.Columns.GridColumn
            Dim colIconStatus As DevExpress.XtraGrid.Columns.GridColumn
            Dim colIconWarning As DevExpress.XtraGrid.Columns.GridColumn
            Dim colJobID As DevExpress.XtraGrid.Columns.GridColumn
            Dim colJobPriorityID As DevExpress.XtraGrid.Columns.GridColumn
            Dim colStatusCode As DevExpress.XtraGrid.Columns.GridColumn
            Dim colStartDate As DevExpress.XtraGrid.Columns.GridColumn
            Dim colStartTime As DevExpress.XtraGrid.Columns.GridColumn
            Dim colTypeCode As DevExpress.XtraGrid.Columns.GridColumn
            Dim colAsset As DevExpress.XtraGrid.Columns.GridColumn
            Dim colDescription As DevExpress.XtraGrid.Columns.GridColumn
            Dim colReference As DevExpress.XtraGrid.Columns.GridColumn
            Dim colPriorityDescription As DevExpress.XtraGrid.Columns.GridColumn
            Dim colSupplierSuburb As DevExpress.XtraGrid.Columns.GridColumn
            Dim colSupplierName As DevExpress.XtraGrid.Columns.GridColumn
            Dim colJobLocation As DevExpress.XtraGrid.Columns.GridColumn
            Dim colLeadMechanic As DevExpress.XtraGrid.Columns.GridColumn
            Dim colAddedBy As DevExpress.XtraGrid.Columns.GridColumn
            Dim colJobSubType As DevExpress.XtraGrid.Columns.GridColumn
            Dim colDaysSince As DevExpress.XtraGrid.Columns.GridColumn
            ' The two image combos turn integer cell values into icons, and the memo edit is the
            ' display editor for most text columns. All three are registered in the grid's
            ' RepositoryItems so the grid owns them.
            Dim RepItemImageComboStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            Dim RepItemImageComboWarning As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            Dim RepItemMemoEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit

            Dim grid As New DevExpress.XtraGrid.GridControl
            Dim Gridview1 As New DevExpress.XtraGrid.Views.Grid.GridView

            'Initialize 
            colIconWorkSheet = New DevExpress.XtraGrid.Columns.GridColumn
            colIconStatus = New DevExpress.XtraGrid.Columns.GridColumn
            colIconWarning = New DevExpress.XtraGrid.Columns.GridColumn
            colJobID = New DevExpress.XtraGrid.Columns.GridColumn
            colJobPriorityID = New DevExpress.XtraGrid.Columns.GridColumn
            colStatusCode = New DevExpress.XtraGrid.Columns.GridColumn
            colStartDate = New DevExpress.XtraGrid.Columns.GridColumn
            colStartTime = New DevExpress.XtraGrid.Columns.GridColumn
            colTypeCode = New DevExpress.XtraGrid.Columns.GridColumn
            colAsset = New DevExpress.XtraGrid.Columns.GridColumn
            colDescription = New DevExpress.XtraGrid.Columns.GridColumn
            colReference = New DevExpress.XtraGrid.Columns.GridColumn
            colPriorityDescription = New DevExpress.XtraGrid.Columns.GridColumn
            colSupplierSuburb = New DevExpress.XtraGrid.Columns.GridColumn
            colSupplierName = New DevExpress.XtraGrid.Columns.GridColumn
            colJobLocation = New DevExpress.XtraGrid.Columns.GridColumn
            colLeadMechanic = New DevExpress.XtraGrid.Columns.GridColumn
            colAddedBy = New DevExpress.XtraGrid.Columns.GridColumn
            colJobSubType = New DevExpress.XtraGrid.Columns.GridColumn
            colDaysSince = New DevExpress.XtraGrid.Columns.GridColumn
            RepItemImageComboStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            RepItemImageComboWarning = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            RepItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit

            ' BeginInit on the grid, the view and the repository items delays their internal
            ' processing until the matching EndInit calls at the end, so the settings in between
            ' are applied as one batch. If an exception occurs first, the Catch returns Nothing
            ' without calling EndInit.
            CType(grid, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(RepItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()

            ' A later assignment in the GridView block sets ColumnAutoWidth to False before
            ' EndInit, and that is the value in effect. Columns therefore keep their fixed Width
            ' values instead of being stretched to fit the grid.
            Gridview1.OptionsView.ColumnAutoWidth = True
            '
            'for worksheet
            '
            'GridControl1
            '
            grid.AllowDrop = True
            grid.Dock = System.Windows.Forms.DockStyle.Fill
            ' Every navigation and edit button of the embedded navigator is hidden, so with
            ' UseEmbeddedNavigator on, the bar shows only its record text.
            grid.EmbeddedNavigator.Buttons.Append.Visible = False
            grid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
            grid.EmbeddedNavigator.Buttons.Edit.Visible = False
            grid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
            grid.EmbeddedNavigator.Buttons.First.Visible = False
            grid.EmbeddedNavigator.Buttons.Last.Visible = False
            grid.EmbeddedNavigator.Buttons.Next.Visible = False
            grid.EmbeddedNavigator.Buttons.NextPage.Visible = False
            grid.EmbeddedNavigator.Buttons.Prev.Visible = False
            grid.EmbeddedNavigator.Buttons.PrevPage.Visible = False
            grid.EmbeddedNavigator.Buttons.Remove.Visible = False
            grid.EmbeddedNavigator.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
            ' The navigator fills {0} with the current record position and {1} with the record
            ' count, giving text such as "5 of 42 jobs in list".
            grid.EmbeddedNavigator.TextStringFormat = "{0} of {1} jobs in list"
            grid.Location = New System.Drawing.Point(0, 0)
            ' The grid's MainView and ViewCollection both point at Gridview1, and
            ' Gridview1.GridControl points back at the grid. The view needs this two-way link to
            ' display anything.
            grid.MainView = Gridview1
            grid.Name = "GridControl1"
            grid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepItemImageComboStatus, RepItemImageComboWarning, RepItemMemoEdit})
            ' Location and Size are only starting values, because Dock = Fill makes the grid take
            ' the whole client area of whatever parent it is added to.
            grid.Size = New System.Drawing.Size(703, 382)
            grid.TabIndex = 0
            grid.UseEmbeddedNavigator = True
            grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Gridview1})

            'GridView1
            '
            Gridview1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colIconStatus, colIconWarning, colJobID, colJobPriorityID, colStatusCode, colStartDate, colStartTime, colTypeCode, colJobSubType, colAsset, colReference, colPriorityDescription, colDescription, colSupplierName, colSupplierSuburb, colJobLocation, colLeadMechanic, colAddedBy, colDaysSince, colIconWorkSheet})
            Gridview1.GridControl = grid
            ' GroupCount = 1 groups by the first column in SortInfo, which is StatusCode, so rows
            ' are grouped by status in ascending text order. AutoExpandAllGroups opens every group
            ' when data loads.
            Gridview1.GroupCount = 1
            Gridview1.Name = "GridView1"
            ' Adding rows, deleting rows and editing cells are all turned off. The combos and memo
            ' edits only render values: an icon or memo-style text.
            Gridview1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            Gridview1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            Gridview1.OptionsBehavior.AutoExpandAllGroups = True
            Gridview1.OptionsBehavior.Editable = False
            Gridview1.OptionsBehavior.ReadOnly = True
            Gridview1.OptionsSelection.EnableAppearanceFocusedCell = False
            ' MultiSelect lets users select several rows. With focused-cell appearance off, the
            ' whole focused row looks selected instead of a single cell.
            Gridview1.OptionsSelection.MultiSelect = True
            Gridview1.OptionsView.ColumnAutoWidth = False
            Gridview1.OptionsView.ShowGroupPanel = False

            ' StatusCode is a String column, so groups are ordered by text comparison, not by any
            ' numeric status id.
            Gridview1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(colStatusCode, DevExpress.Data.ColumnSortOrder.Ascending)})

            '
            'colIconWorkSheet
            '
            colIconWorkSheet.Caption = "Sup. W/S Email"
            colIconWorkSheet.Name = "colIConWorkSheet"
            colIconWorkSheet.VisibleIndex = -1
            colIconWorkSheet.Visible = True
            colIconWorkSheet.Width = 41

            'Name="colIconStatus" 
            colIconStatus.Caption = " "
            colIconStatus.ColumnEdit = RepItemImageComboStatus
            colIconStatus.FieldName = "StatusIcon"
            colIconStatus.Name = "colIconStatus"
            colIconStatus.VisibleIndex = -1
            colIconStatus.Visible = False
            colIconStatus.OptionsColumn.ShowInCustomizationForm = False
            colIconStatus.Width = 41
            '
            'RepItemImageComboStatus
            '
            RepItemImageComboStatus.AutoHeight = False
            RepItemImageComboStatus.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
            RepItemImageComboStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            ' Each item is built from a description, a value and an image index. Cell value 1
            ' shows image 0 and value 8 shows image 7. The loaders put JobStatusID into
            ' StatusIcon, so a JobStatusID of 3 selects the "YellowFlag" item at image index 2.
            RepItemImageComboStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("RedFlag", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GreenFlag", 2, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("YellowFlag", 3, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("BlueFlag", 4, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("OrangeFlag", 5, 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("WhiteFlag", 6, 5), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exclamation", 7, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transparent", 8, 7)})
            RepItemImageComboStatus.Name = "RepItemImageComboStatus"

            '
            'colIconWarning
            '
            colIconWarning.Caption = " "
            colIconWarning.ColumnEdit = RepItemImageComboWarning
            colIconWarning.FieldName = "WarningIcon"
            colIconWarning.Name = "colIconWarning"
            colIconWarning.Visible = True
            colIconWarning.VisibleIndex = 1
            colIconWarning.Width = 20
            '
            'RepItemImageComboWarning
            '
            RepItemImageComboWarning.AutoHeight = False
            RepItemImageComboWarning.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
            RepItemImageComboWarning.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            ' WarningIcon value 1 shows image 0 ("Transparent") and value 2 shows image 1
            ' ("Exclamation"). Which one a row gets depends on the numeric values of Started and
            ' NotStarted in Tables.JobStatus.JobStarted, because the loaders store that enum
            ' value.
            RepItemImageComboWarning.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transparent", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exclamation", 2, 1)})
            RepItemImageComboWarning.Name = "RepItemImageComboWarning"
            '
            'colJobID
            '
            colJobID.Caption = "Job ID"
            colJobID.FieldName = "JobID"
            colJobID.Name = "colJobID"
            colJobID.Visible = True
            colJobID.VisibleIndex = 2
            colJobID.Width = 50
            '
            'colJobPriorityID
            '
            colJobPriorityID.Caption = "Job Priority ID"
            ' JobPriorityID is bound but hidden and has no VisibleIndex. The priority text is
            ' shown through PriorityDescription instead.
            colJobPriorityID.FieldName = "JobPriorityID"
            colJobPriorityID.Name = "colJobPriorityID"
            colJobPriorityID.Visible = False
            colJobPriorityID.Width = 80
            '
            'colStatusCode
            '
            colStatusCode.Caption = "Status"
            colStatusCode.FieldName = "StatusCode"
            colStatusCode.Name = "colStatusCode"
            colStatusCode.Visible = True
            colStatusCode.VisibleIndex = 3
            colStatusCode.Width = 90
            ' The memo editor displays StatusCode as memo text instead of a one-line text box. The
            ' same repository item instance is shared by every text column that sets ColumnEdit to
            ' it.
            colStatusCode.ColumnEdit = RepItemMemoEdit
            '
            'colStartDate
            '
            colStartDate.Caption = "Date"
            ' DTSDate and DTSTime are both DateTime columns. This column shows only the day-first
            ' date with a two-digit year, and the Time column shows the 24-hour clock time, for
            ' example 14:05.
            colStartDate.DisplayFormat.FormatString = "dd/MM/yy"
            colStartDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            colStartDate.FieldName = "DTSDate"
            colStartDate.Name = "colStartDate"
            colStartDate.Visible = True
            colStartDate.VisibleIndex = 4
            colStartDate.Width = 60
            '
            'colStartTime
            '
            colStartTime.Caption = "Time"
            colStartTime.DisplayFormat.FormatString = "HH:mm"
            colStartTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            colStartTime.FieldName = "DTSTime"
            colStartTime.Name = "colStartTime"
            colStartTime.Visible = True
            colStartTime.VisibleIndex = 5
            colStartTime.Width = 40
            '
            'colTypeCode
            '
            colTypeCode.Caption = "Type"
            colTypeCode.FieldName = "TypeCode"
            colTypeCode.Name = "colTypeCode"
            colTypeCode.Visible = True
            ' Type and Sub-Type both use VisibleIndex 6, and Suburb and Location both use 12. For
            ' these pairs the grid settles the final left-to-right order.
            colTypeCode.VisibleIndex = 6
            colTypeCode.Width = 40
            colTypeCode.ColumnEdit = RepItemMemoEdit
            '
            'colTypeSubCode
            '
            colJobSubType.Caption = "Sub-Type"
            colJobSubType.FieldName = "JobSubType"
            colJobSubType.Name = "colJobSubType"
            colJobSubType.Visible = True
            colJobSubType.VisibleIndex = 6
            colJobSubType.Width = 100
            colJobSubType.ColumnEdit = RepItemMemoEdit
            '
            'colAsset
            '
            colAsset.Caption = "Asset"
            ' Asset, Description and Supplier share the widest fixed width of 220, because
            ' ColumnAutoWidth is off.
            colAsset.FieldName = "Asset"
            colAsset.Name = "colAsset"
            colAsset.Visible = True
            colAsset.VisibleIndex = 7
            colAsset.Width = 220
            colAsset.ColumnEdit = RepItemMemoEdit

            '
            'colReference
            '
            colReference.Caption = "Reference"
            ' No Width is set for Reference, so it uses the grid's default column width.
            colReference.FieldName = "Reference"
            colReference.Name = "colReference"
            colReference.Visible = True
            colReference.VisibleIndex = 8
            colReference.ColumnEdit = RepItemMemoEdit

            '
            'colPriorityDescription
            '
            colPriorityDescription.Caption = "Priority"
            colPriorityDescription.FieldName = "PriorityDescription"
            colPriorityDescription.Name = "colPriorityDescription"
            colPriorityDescription.Visible = True
            colPriorityDescription.VisibleIndex = 9
            colPriorityDescription.Width = 70
            colPriorityDescription.ColumnEdit = RepItemMemoEdit

            '
            'colDescription
            '
            colDescription.Caption = "Description"
            ' Description is the only visible text column without the memo editor, so it uses the
            ' default text display.
            colDescription.FieldName = "Description"
            colDescription.Name = "colDescription"
            colDescription.Visible = True
            colDescription.VisibleIndex = 10
            colDescription.Width = 220
            '
            'colSupplierSuburb
            '
            colSupplierSuburb.Caption = "Suburb"
            colSupplierSuburb.FieldName = "SupplierSuburb"
            colSupplierSuburb.Name = "colSupplierSuburb"
            colSupplierSuburb.Visible = True
            colSupplierSuburb.VisibleIndex = 12
            colSupplierSuburb.Width = 120
            colSupplierSuburb.ColumnEdit = RepItemMemoEdit
            '
            'jobLocation
            '
            colJobLocation.Caption = "Location"
            colJobLocation.FieldName = "JobLocation"
            colJobLocation.Name = "colJobLocation"
            colJobLocation.Visible = True
            colJobLocation.VisibleIndex = 12
            colJobLocation.Width = 150
            colJobLocation.ColumnEdit = RepItemMemoEdit
            '
            'colSupplier
            '
            colSupplierName.Caption = "Supplier"
            colSupplierName.FieldName = "SupplierName"
            colSupplierName.Name = "colSupplierName"
            colSupplierName.Visible = True
            colSupplierName.VisibleIndex = 14
            colSupplierName.Width = 220
            colSupplierName.ColumnEdit = RepItemMemoEdit
            '
            'colLeadMechanic
            '
            colLeadMechanic.Caption = "Lead Mechanic"
            ' Lead Mechanic, Added By and Days Since start hidden, but they can still be shown
            ' from the customization form because ShowInCustomizationForm is left at its default.
            colLeadMechanic.FieldName = "LeadMechanic"
            colLeadMechanic.Name = "colLeadMechanic"
            colLeadMechanic.Visible = False
            colLeadMechanic.Width = 100
            colLeadMechanic.ColumnEdit = RepItemMemoEdit
            '
            'colAddedBy
            '
            colAddedBy.Caption = "Added By"
            ' The grid binds to AddedByName and DaysSince, which the structure defines but neither
            ' loader fills, so these cells stay DBNull. JobSubType is in the same position.
            colAddedBy.FieldName = "AddedByName"
            colAddedBy.Name = "colAddedBy"
            colAddedBy.Visible = False
            colAddedBy.Width = 100
            colAddedBy.ColumnEdit = RepItemMemoEdit
            '
            'colDaysSince
            '
            colDaysSince.Caption = "Days Since"
            colDaysSince.FieldName = "DaysSince"
            colDaysSince.Name = "colDaysSince"
            colDaysSince.Visible = False
            colDaysSince.Width = 60

            ' EndInit is called in the same order as BeginInit, which applies the batched settings
            ' for the grid, the view and then the repository items.
            CType(grid, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Gridview1, System.ComponentModel.ISupportInitialize).EndInit()

            CType(RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).EndInit()
            CType(RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).EndInit()
            CType(RepItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()

            ' The grid is returned with no DataSource set, so binding a table is left to the
            ' caller.
            Return grid

        Catch ex As Exception
            ' Only the message and stack trace go to the log. The caller receives Nothing rather
            ' than an exception.
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates a new, empty table named JobTable on each call. Its names match the grid's FieldName
    ''' values. Some columns have no grid column (FinishDate, FinishTime, SupplierId,
    ''' LeadMechanicId, isSupplierWorksheet) and only carry data for code that reads the table.
    ''' </summary>
    Public Shared Function GenerateJobDataTableStructure() As DataTable
        Dim dt As New DataTable("JobTable")

        ' StatusIcon and WarningIcon are Integer so a stored value such as 3 matches the Integer
        ' item values in the image combos exactly.
        dt.Columns.Add("StatusIcon", GetType(Integer))
        dt.Columns.Add("WarningIcon", GetType(Integer))    'JobStarted, NotStarted
        dt.Columns.Add("JobID", GetType(Integer))
        dt.Columns.Add("JobPriorityID", GetType(Integer))
        dt.Columns.Add("StatusCode", GetType(String))
        dt.Columns.Add("DTSDate", GetType(DateTime))
        dt.Columns.Add("DTSTime", GetType(DateTime))

        dt.Columns.Add("TypeCode", GetType(String))

        dt.Columns.Add("Asset", GetType(String))
        dt.Columns.Add("Description", GetType(String))
        dt.Columns.Add("Reference", GetType(String))
        dt.Columns.Add("PriorityDescription", GetType(String))
        dt.Columns.Add("FinishDate", GetType(DateTime))
        dt.Columns.Add("FinishTime", GetType(DateTime))

        dt.Columns.Add("SupplierSuburb", GetType(String))
        dt.Columns.Add("SupplierName", GetType(String))
        dt.Columns.Add("JobLocation", GetType(String))

        dt.Columns.Add("LeadMechanic", GetType(String))
        dt.Columns.Add("AddedByName", GetType(String))
        dt.Columns.Add("JobSubType", GetType(String))
        dt.Columns.Add("DaysSince", GetType(Integer))

        ' These ids are carried next to the display names so a selected row can be traced back to
        ' its records. The grid has no columns for them.
        dt.Columns.Add("SupplierId", GetType(Integer))
        dt.Columns.Add("LeadMechanicId", GetType(Integer))

        'risk of email (if no web-link to ticket)
        dt.Columns.Add("isSupplierWorksheet", GetType(Boolean))

        Return dt

    End Function

    ''' <summary>
    ''' Copies the first table of jobsDS into a new JobTable and assigns it to the ByRef dt. If
    ''' jobsDS is Nothing or its first table has no rows, it returns False and leaves the caller's
    ''' dt unchanged. A DataSet with no tables at all throws inside Tables(0), which is caught and
    ''' reported like any other error.
    ''' </summary>
    Public Shared Function LoadJobsInsideGridViewData(ByVal jobsDS As DataSet, ByRef dt As DataTable) As Boolean

        Dim jobID As Integer = 0
        Dim row As DataRow
        ' Holds the started or not-started result for the current row. It is set on every path of
        ' the If below before it is used.
        Dim jobWarningFlag As Tables.JobStatus.JobStarted


        Try

            'if no jobs, then nothing to do 
            If jobsDS Is Nothing OrElse jobsDS.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            'compile table
            dt = GenerateJobDataTableStructure()

            'store data in temp table
            Dim jobTempTable As DataTable = jobsDS.Tables(0)
            Dim r As Integer = 0

            'append row
            For Each drJob As DataRow In jobTempTable.Rows

                'colect details
                jobID = drJob("JobID")

                ' A DataRow indexer returns DBNull.Value for a missing value, so the DBNull test
                ' decides the outcome. With a DTSDate and a StartDate the result is Started. With
                ' a DTSDate but no StartDate it is NotStarted. With no DTSDate it is Started,
                ' which hides the warning icon.
                If drJob("DTSDate") IsNot Nothing AndAlso Not drJob("DTSDate") Is System.DBNull.Value Then
                    If drJob("StartDate") IsNot Nothing AndAlso Not drJob("StartDate") Is System.DBNull.Value Then
                        'job started
                        jobWarningFlag = Tables.JobStatus.JobStarted.Started

                    Else
                        'job not started
                        jobWarningFlag = Tables.JobStatus.JobStarted.NotStarted

                    End If
                Else
                    jobWarningFlag = Tables.JobStatus.JobStarted.Started 'hide warning flag for 'cancelled' and 'unallocated' jobs
                End If

                'get a new row object from table layout 
                row = dt.NewRow

                'compile row
                row("StatusIcon") = drJob("JobStatusID")
                ' The enum is stored in the Integer column as its underlying numeric value.
                row("WarningIcon") = jobWarningFlag
                row("JobID") = jobID
                row("JobPriorityID") = drJob("JobPriorityID")
                row("StatusCode") = drJob("StatusCode")
                row("DTSDate") = drJob("DTSDate")
                row("DTSTime") = drJob("DTSTime")

                row("TypeCode") = drJob("TypeCode")

                row("Asset") = drJob("Asset")
                row("Description") = drJob("Description")
                row("Reference") = drJob("Reference")
                row("PriorityDescription") = drJob("PriorityDescription")

                ' These optional columns are copied only when the source has them. The dt check is
                ' always true while GenerateJobDataTableStructure defines all of them, so the
                ' source check is the one that decides. Missing source columns leave DBNull.
                If (drJob.Table.Columns.Contains("FinishDate") AndAlso dt.Columns.Contains("FinishDate")) Then row("FinishDate") = drJob("FinishDate")
                If (drJob.Table.Columns.Contains("FinishTime") AndAlso dt.Columns.Contains("FinishTime")) Then row("FinishTime") = drJob("FinishTime")

                If (drJob.Table.Columns.Contains("SupplierName") AndAlso dt.Columns.Contains("SupplierName")) Then row("SupplierName") = drJob("SupplierName")
                If (drJob.Table.Columns.Contains("SupplierSuburb") AndAlso dt.Columns.Contains("SupplierSuburb")) Then row("SupplierSuburb") = drJob("SupplierSuburb")
                If (drJob.Table.Columns.Contains("JobLocation") AndAlso dt.Columns.Contains("JobLocation")) Then row("JobLocation") = drJob("JobLocation")
                If (drJob.Table.Columns.Contains("LeadMechanic") AndAlso dt.Columns.Contains("LeadMechanic")) Then row("LeadMechanic") = drJob("LeadMechanic")

                If (drJob.Table.Columns.Contains("SupplierId") AndAlso dt.Columns.Contains("SupplierId")) Then row("SupplierId") = drJob("SupplierId")
                If (drJob.Table.Columns.Contains("LeadMechanicId") AndAlso dt.Columns.Contains("LeadMechanicId")) Then row("LeadMechanicId") = drJob("LeadMechanicId")

                'save row 
                dt.Rows.Add(row)

            Next

            ' The DataSet passed in is disposed after a successful copy. Setting jobsDS to Nothing
            ' only clears this ByVal parameter, so the caller's variable still points at the
            ' disposed DataSet. The early-return and error paths do not dispose it.
            jobsDS.Dispose()
            jobsDS = Nothing

            'success
            Return True

        Catch ex As Exception
            ' Any failure, including a missing source column or a failed conversion, shows a
            ' message box with an OK button and a Hand icon through LogError, then returns False.
            Errors.LogError.Write("System error loading jobs.", "Loading jobs - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, System.Windows.Forms.MessageBoxButtons.OK, _
                                  System.Windows.Forms.MessageBoxIcon.Hand, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try

    End Function

    'This procedure is the same as above, but it populates estimate quantity column on the inventory-item-jobs-grid 
    Public Shared Function LoadJobsInsideGridViewData_ForInventoryItemJobsGrid(ByVal jobsDS As DataSet, ByRef dt As DataTable) As Boolean

        Dim jobID As Integer = 0
        Dim row As DataRow
        Dim jobWarningFlag As Tables.JobStatus.JobStarted


        Try

            'if no jobs, then nothing to do 
            If jobsDS Is Nothing OrElse jobsDS.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            'compile table
            dt = GenerateJobDataTableStructure()
            ' EstQty is added after the shared structure, so it is the table's last column. The
            ' grid from CreateJobsGrid has no column bound to it.
            dt.Columns.Add("EstQty", GetType(Double)) ' Add an additional column for EstQty

            'store data in temp table
            Dim jobTempTable As DataTable = jobsDS.Tables(0)
            Dim r As Integer = 0

            'append row
            For Each drJob As DataRow In jobTempTable.Rows

                'colect details
                jobID = drJob("JobID")

                ' Same warning rule as in the general loader. A DTSDate with no StartDate gives
                ' NotStarted, and any row with no DTSDate gives Started.
                If drJob("DTSDate") IsNot Nothing AndAlso Not drJob("DTSDate") Is System.DBNull.Value Then
                    If drJob("StartDate") IsNot Nothing AndAlso Not drJob("StartDate") Is System.DBNull.Value Then
                        'job started
                        jobWarningFlag = Tables.JobStatus.JobStarted.Started

                    Else
                        'job not started
                        jobWarningFlag = Tables.JobStatus.JobStarted.NotStarted

                    End If
                Else
                    jobWarningFlag = Tables.JobStatus.JobStarted.Started 'hide warning flag for 'cancelled' and 'unallocated' jobs
                End If

                'get a new row object from table layout 
                row = dt.NewRow

                'compile row
                row("StatusIcon") = drJob("JobStatusID")
                row("WarningIcon") = jobWarningFlag
                row("JobID") = jobID
                row("JobPriorityID") = drJob("JobPriorityID")
                row("StatusCode") = drJob("StatusCode")
                row("DTSDate") = drJob("DTSDate")
                row("DTSTime") = drJob("DTSTime")

                row("TypeCode") = drJob("TypeCode")

                row("Asset") = drJob("Asset")
                row("Description") = drJob("Description")
                row("Reference") = drJob("Reference")
                row("PriorityDescription") = drJob("PriorityDescription")
                ' Unlike the guarded optional columns, a missing EstQty source column throws. The
                ' error is reported to the user, and dt keeps the rows added so far.
                row("EstQty") = drJob("EstQty")

                If (drJob.Table.Columns.Contains("FinishDate") AndAlso dt.Columns.Contains("FinishDate")) Then row("FinishDate") = drJob("FinishDate")
                If (drJob.Table.Columns.Contains("FinishTime") AndAlso dt.Columns.Contains("FinishTime")) Then row("FinishTime") = drJob("FinishTime")

                If (drJob.Table.Columns.Contains("SupplierName") AndAlso dt.Columns.Contains("SupplierName")) Then row("SupplierName") = drJob("SupplierName")
                If (drJob.Table.Columns.Contains("SupplierSuburb") AndAlso dt.Columns.Contains("SupplierSuburb")) Then row("SupplierSuburb") = drJob("SupplierSuburb")
                If (drJob.Table.Columns.Contains("JobLocation") AndAlso dt.Columns.Contains("JobLocation")) Then row("JobLocation") = drJob("JobLocation")
                ' Every target column in these checks exists in the generated structure, so
                ' whether a value is copied depends only on the source table.
                If (drJob.Table.Columns.Contains("LeadMechanic") AndAlso dt.Columns.Contains("LeadMechanic")) Then row("LeadMechanic") = drJob("LeadMechanic")

                If (drJob.Table.Columns.Contains("SupplierId") AndAlso dt.Columns.Contains("SupplierId")) Then row("SupplierId") = drJob("SupplierId")
                If (drJob.Table.Columns.Contains("LeadMechanicId") AndAlso dt.Columns.Contains("LeadMechanicId")) Then row("LeadMechanicId") = drJob("LeadMechanicId")

                'save row 
                dt.Rows.Add(row)

            Next

            ' Disposal and the ByVal Nothing assignment behave as in the general loader: the
            ' caller's DataSet is disposed only when this function returns True.
            jobsDS.Dispose()
            jobsDS = Nothing

            'success
            Return True

        Catch ex As Exception
            ' Reports the failure to the user the same way as the general loader and returns
            ' False.
            Errors.LogError.Write("System error loading jobs.", "Loading jobs - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, System.Windows.Forms.MessageBoxButtons.OK, _
                                  System.Windows.Forms.MessageBoxIcon.Hand, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try

    End Function

#End Region

End Class
