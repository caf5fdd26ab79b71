' Bulk editing, opening, printing and refreshing of jobs selected in the grids of the main form,
' along with status bar upkeep, job search tabs and worker thread shutdown. bulkChange builds a
' one-field dialog, sends the chosen value to Job.bulkChange, and then calls RefreshJobById for
' each edited row. RefreshJobById rewrites a single row of the current grid's DataTable from a
' fresh lookup. frmJob windows opened here get RefreshJobById as their refresh callback, so edits
' saved there flow back into the grid. The progress bar helpers use Invoke through delegate
' fields, so worker threads can drive them.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Windows.Forms
Imports Allocate365.Library
Imports Aldatec.Library
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports System.Threading
Imports DevExpress.Utils

Imports Aldatec.Reporting
Imports System.Drawing
Imports DevExpress.XtraBars

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Private Fields"

    'Private items


#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Applies one field change to every selected job in the grid. The mode string picks the editor
    ''' and caption, and any other mode returns without effect. Any exception is logged and shown in
    ''' an error box, so callers never see it.
    ''' </summary>
    Private Sub bulkChange(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal mode As String)
        Try
            If (grid Is Nothing) Then
                Return
            End If
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' A view that is not a GridView, or one with no selected rows, ends the method before
            ' any dialog is built.
            If (gv Is Nothing OrElse gv.SelectedRowsCount = 0) Then
                Return
            End If
            Dim list_id As List(Of Integer) = New List(Of Integer)
            Dim list_row As List(Of DataRow) = New List(Of DataRow)
            Dim priority_id As Integer = 0
            If Not gv Is Nothing Then
                ' Collects the IDs for the bulk call and the rows for the later refresh. Selected
                ' handles with no DataRow, such as group rows, are skipped.
                For Each i As Integer In gv.GetSelectedRows()
                    Dim dr As DataRow = gv.GetDataRow(i)
                    If Not dr Is Nothing Then
                        list_id.Add(dr("JobID"))
                        list_row.Add(dr)
                        ' The preselected priority comes from the first selected row whose
                        ' priority is not null. For example, selected priorities of null, 3 and 5
                        ' preselect 3.
                        If priority_id = 0 AndAlso Not DBNull.Value.Equals(dr("JobPriorityID")) Then
                            priority_id = dr("JobPriorityID")
                        End If
                    End If
                Next
            End If
            If list_id.Count = 0 Then
                Return
            End If
            Dim msg As String = ""
            Dim cbo As Control = Nothing
            'create control
            Dim msgbox As XtraMessageBoxArgs = New XtraMessageBoxArgs()
            ' Each lookup mode builds a read-only LookUpEdit over its table and shows a single
            ' description column. The table's ID column is what gets sent to the bulk update.
            If mode = "bulk_priority" Then
                msgbox.Caption = String.Format("Change Priority ({0} jobs)", list_id.Count)
                msg = "Please select a priority:"
                cbo = New LookUpEdit()
                Dim edit As LookUpEdit = CType(cbo, LookUpEdit)
                edit.Properties.AllowNullInput = DefaultBoolean.False
                edit.Properties.Columns.AddRange(New LookUpColumnInfo() {New LookUpColumnInfo("PriorityDescription", "Priority")})
                edit.Properties.DisplayMember = "PriorityDescription"
                edit.Properties.NullText = ""
                edit.Properties.ShowFooter = False
                edit.Properties.ShowHeader = False
                edit.Properties.ValueMember = "JobPriorityID"
                edit.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                Dim dtPriority As DataTable = JobPriority.getAll()
                edit.Properties.DataSource = dtPriority
                ' With no usable priority in the selection, the first row of the priority table
                ' becomes the default choice.
                If priority_id > 0 Then
                    edit.EditValue = priority_id
                Else
                    If edit.EditValue Is Nothing Then
                        edit.EditValue = dtPriority.Rows(0)("JobPriorityID")
                    End If
                End If
            ElseIf mode = "bulk_status" Then
                msgbox.Caption = String.Format("Change Status ({0} jobs)", list_id.Count)
                msg = "Please select a status:"
                cbo = New LookUpEdit()
                Dim edit As LookUpEdit = CType(cbo, LookUpEdit)
                edit.Properties.AllowNullInput = DefaultBoolean.False
                edit.Properties.Columns.AddRange(New LookUpColumnInfo() {New LookUpColumnInfo("StatusDescription", "Status")})
                edit.Properties.DisplayMember = "StatusDescription"
                edit.Properties.NullText = ""
                edit.Properties.ShowFooter = False
                edit.Properties.ShowHeader = False
                edit.Properties.ValueMember = "JobStatusID"
                edit.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                Dim dtStatus As DataTable = JobStatus.getAll()
                edit.Properties.DataSource = dtStatus
                ' When no value is set, the first status row is preselected, so the user starts
                ' from a valid choice.
                If edit.EditValue Is Nothing Then
                    edit.EditValue = dtStatus.Rows(0)("JobStatusID")
                End If
            ElseIf mode = "bulk_jobtype" Then
                msgbox.Caption = String.Format("Change Job Type ({0} jobs)", list_id.Count)
                msg = "Please select a job type:"
                cbo = New LookUpEdit()
                Dim edit As LookUpEdit = CType(cbo, LookUpEdit)
                edit.Properties.AllowNullInput = DefaultBoolean.False
                edit.Properties.Columns.AddRange(New LookUpColumnInfo() {New LookUpColumnInfo("TypeDescription", "Job Type")})
                edit.Properties.DisplayMember = "TypeDescription"
                edit.Properties.NullText = ""
                edit.Properties.ShowFooter = False
                edit.Properties.ShowHeader = False
                edit.Properties.ValueMember = "JobTypeID"
                edit.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                Dim dt As DataTable = JobType.getAll()
                edit.Properties.DataSource = dt
                ' The first job type row is preselected whenever the editor has no value.
                If edit.EditValue Is Nothing Then
                    edit.EditValue = dt.Rows(0)("JobTypeID")
                End If
            ElseIf mode = "bulk_startdate" Then
                msgbox.Caption = String.Format("Change Start Date ({0} jobs)", list_id.Count)
                msg = "Please select Start Date:"
                cbo = New DevExpress.XtraEditors.DateEdit()
                Dim edit As DateEdit = CType(cbo, DevExpress.XtraEditors.DateEdit)
                edit.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
                edit.Properties.EditFormat.FormatString = "dd/MM/yyyy HH:mm"
                edit.Properties.EditMask = "dd/MM/yyyy HH:mm"
                edit.Properties.AllowNullInput = DefaultBoolean.False
                ' The start date defaults to 08:00 today, while the finish date defaults to the
                ' current moment.
                edit.EditValue = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 8, 0, 0)
            ElseIf mode = "bulk_finishdate" Then
                msgbox.Caption = String.Format("Change Finish Date ({0} jobs)", list_id.Count)
                msg = "Please select Finish Date:"
                cbo = New DevExpress.XtraEditors.DateEdit()
                Dim edit As DateEdit = CType(cbo, DevExpress.XtraEditors.DateEdit)
                edit.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
                edit.Properties.EditFormat.FormatString = "dd/MM/yyyy HH:mm"
                edit.Properties.EditMask = "dd/MM/yyyy HH:mm"
                edit.Properties.AllowNullInput = DefaultBoolean.False
                edit.EditValue = Date.Now
            End If
            ' An unrecognised mode leaves cbo empty, and the method returns without showing
            ' anything.
            If cbo Is Nothing Then
                Return
            End If
            'show msg box 
            msgbox.Buttons = {DialogResult.OK, DialogResult.Cancel}
            msgbox.Text = msg
            ' The editor is stored in a form field before the dialog opens, and msgbox_customform
            ' is attached to the dialog's Showing event.
            m_bulkChangeEditor = cbo
            AddHandler msgbox.Showing, AddressOf msgbox_customform
            Dim dlr As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msgbox)
            ' Cancel or closing the dialog changes nothing. Only OK sends the update.
            If dlr = Windows.Forms.DialogResult.OK Then
                If TypeOf cbo Is LookUpEdit Then
                    Dim edit As LookUpEdit = CType(cbo, LookUpEdit)
                    If edit.EditValue Is Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please select a value", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                    ' IDs are sent as one comma-joined string, for example "12,15,20". Lookup
                    ' modes pass the chosen ID with Nothing as the date.
                    Job.bulkChange(mode, String.Join(",", list_id.ToArray()), edit.EditValue, Nothing, GlobalApp.UsUserID)
                ElseIf TypeOf cbo Is DateEdit Then
                    Dim edit As DateEdit = CType(cbo, DateEdit)
                    If edit.EditValue Is Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please select a date", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                    ' Date modes pass 0 as the lookup value and the chosen DateTime as the date
                    ' argument.
                    Job.bulkChange(mode, String.Join(",", list_id.ToArray()), 0, edit.EditValue, GlobalApp.UsUserID)
                End If
                ' Each edited row is refreshed one by one. Every call re-queries that job and also
                ' reruns LoadAlert and showDetail.
                For Each dr As DataRow In list_row
                    RefreshJobById(dr("JobId"))
                Next
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Brings one job's row in the current grid up to date without reloading the whole grid. A grid
    ''' with no DataTable source falls back to RefreshMe.
    ''' </summary>
    Private Sub RefreshJobById(ByVal JobId As Integer)
        Try
            If Me.CurrentGrid Is Nothing Then
                Return
            End If
            Dim tbRecords As DataTable = CType(Me.CurrentGrid.DataSource, DataTable)
            If tbRecords Is Nothing Then
                RefreshMe()
            Else
                ' The job is fetched again by ID. If no tables come back, the grid is left as it
                ' is, but alerts and details are still refreshed.
                Dim ds As DataSet = DAL.BookingSearchFunctions.SearchBookingID(JobId)
                If (ds IsNot Nothing AndAlso ds.Tables.Count > 0) Then
                    ' The filter reads as "JobId=42" for job 42. If nothing matches, a new row is
                    ' built, so a job missing from the grid gets appended.
                    Dim rows As DataRow() = tbRecords.Select(String.Format("JobId={0}", JobId))
                    Dim dr As DataRow = Nothing
                    If rows.Length > 0 Then
                        dr = rows(0)
                    Else
                        dr = tbRecords.NewRow
                    End If
                    'copy value
                    Dim source As DataRow = ds.Tables(0).Rows(0)
                    ' Only columns present in both tables are copied. Grid columns missing from
                    ' the lookup result keep their old values.
                    For Each col As DataColumn In tbRecords.Columns
                        If ds.Tables(0).Columns.Contains(col.ColumnName) Then
                            dr(col.ColumnName) = source(col.ColumnName)
                        End If
                    Next
                    'add if not exists
                    If rows.Length = 0 Then tbRecords.Rows.Add(dr)
                End If
            End If
            ' Alerts and the detail panel are refreshed even when the lookup returned no data.
            LoadAlert()
            showDetail(CurrentGrid.MainView, True)
        Catch ex As Exception
            Errors.LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens an edit window for a selected job. The sender may be either a GridControl or a
    ''' GridView. Errors are only logged here, and the cursor is always restored.
    ''' </summary>
    Private Sub EditJobDetails(ByVal sender As Object)
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim gridControl As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
            If gridControl Is Nothing Then
                gridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                If (gridView Is Nothing OrElse gridView.SelectedRowsCount = 0) Then
                    Return
                End If
            Else
                gridView = TryCast(gridControl.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                If (gridView Is Nothing OrElse gridView.SelectedRowsCount = 0) Then
                    Return
                End If
            End If
            Dim data As DataTable = TryCast(gridView.GridControl.DataSource, DataTable)
            If data Is Nothing OrElse data.Rows.Count = 0 Then
                Return
            End If
            Dim rowsSelected = gridView.GetSelectedRows()
            Dim jobId As Integer = 0
            For Each rowSelected As Integer In rowsSelected
                ' Rows whose JobID does not parse, or equals 0, are skipped. The loop stops at the
                ' first job that Job.GetObject resolves, so only one window opens even with many
                ' rows selected.
                If Integer.TryParse(gridView.GetRowCellValue(rowSelected, "JobID"), jobId) Then
                    If jobId <> 0 Then
                        Dim objJob As Job = Job.GetObject(jobId)
                        If objJob IsNot Nothing Then
                            ' The form receives the view and row handle of the grid row it was
                            ' opened from.
                            Dim frm As New frmJob(jobId, frmJob.Operation.Edit, gridView, rowSelected)
                            AddHandler frm.ReadingValueChanged, AddressOf ReadingValueChangesEvent
                            ' Through this callback the job form can ask the main form to refresh
                            ' its grid row by job ID.
                            frm.refreshSub = New frmJob.RefreshByIdDelegate(AddressOf RefreshJobById)
                            frm.Show()
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Errors.LogError.Write(ex)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prints details for all selected jobs in a single call. It accepts the same GridControl or
    ''' GridView senders as EditJobDetails.
    ''' </summary>
    Private Sub PrintJobDetails(ByVal sender As Object)
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim gridControl As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
            If gridControl Is Nothing Then
                gridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                If (gridView Is Nothing OrElse gridView.SelectedRowsCount = 0) Then
                    Return
                End If
            Else
                gridView = TryCast(gridControl.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                If (gridView Is Nothing OrElse gridView.SelectedRowsCount = 0) Then
                    Return
                End If
            End If
            Dim data As DataTable = TryCast(gridView.GridControl.DataSource, DataTable)
            If data Is Nothing OrElse data.Rows.Count = 0 Then
                Return
            End If
            Dim rows_selected As Integer() = gridView.GetSelectedRows()
            Dim list_id As New List(Of Integer)
            For Each i As Integer In rows_selected
                Dim dr As DataRow = gridView.GetDataRow(i)
                If dr Is Nothing Then
                    Continue For
                End If
                ' Duplicate job IDs are dropped, so each job is printed once even when it appears
                ' in several selected rows.
                If Not list_id.Contains(dr("JobId")) Then
                    list_id.Add(dr("JobId"))
                End If
            Next
            If list_id.Count > 0 Then
                ' showWF and closeWF are handed over as callbacks for the print routine to use
                ' while it runs.
                ctlJobDetails.printOutSide(list_id, AddressOf Me.showWF, AddressOf Me.closeWF)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Errors.LogError.Write(ex)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Records the connection flag globally and shows it as "On" or "Off" in the status bar.
    ''' Exceptions are swallowed, so a failure leaves the old caption in place.
    ''' </summary>
    Private Sub UpdateConnectionState(ByVal state As Boolean)
        Try
            MyGlobals.ConnectionState = state
            If (state) Then
                InternetBarStaticItem.Caption = "On"
            Else
                InternetBarStaticItem.Caption = "Off"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The Object parameter is unused. It gives the method the shape of
    ''' System.Threading.TimerCallback, and any exception from the check is swallowed.
    ''' </summary>
    Private Sub CheckConnectionState(ByVal state As Object)
        Try
            Dim connection As Boolean = ConnectionHandler.CheckConnectedState()
            UpdateConnectionState(connection)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank job form, wired to the same refresh callback and value-changed event as the
    ''' edit path.
    ''' </summary>
    Private Sub NewJobForm()
        Dim frm As frmJob = New frmJob
        AddHandler frm.ReadingValueChanged, AddressOf ReadingValueChangesEvent
        frm.refreshSub = New frmJob.RefreshByIdDelegate(AddressOf RefreshJobById)
        If Not frm Is Nothing Then
            frm.Show()
            frm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Resets the status progress bar and sets its maximum. Calls from other threads are re-sent
    ''' through Invoke using the matching delegate field.
    ''' </summary>
    Private Sub SetStatusProgressBarValue(ByVal maxValue As Integer)
        Try
            If (Me.InvokeRequired = True) Then
                Me.Invoke(Me.m_SetStatusProgressBarValue, New Object() {maxValue})
            Else
                ' A maxValue of 0 only zeroes the value and keeps the previous maximum. For
                ' example, 50 sets the maximum to 50 and the value to 0.
                If (maxValue = 0) Then
                    Me.ProgresStatusBarEditItem.EditValue = 0
                Else
                    Me.RepositoryItemProgressBar1.Maximum = maxValue
                    Me.ProgresStatusBarEditItem.EditValue = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Advances the status progress bar by one step, marshalling to the UI thread through Invoke
    ''' when needed.
    ''' </summary>
    Private Sub IncrementStatusProgressBarValue(ByVal maxValue As Integer)
        Try
            If (Me.InvokeRequired = True) Then
                Me.Invoke(Me.m_IncrementStatusProgressBarValue, New Object() {maxValue})
            Else
                ' maxValue is used only when no positive maximum is set yet. For example, a
                ' maximum of 0 with maxValue 20 becomes 20, while an existing maximum of 10 is
                ' kept.
                If Me.RepositoryItemProgressBar1.Maximum <= 0 Then
                    If maxValue > 0 Then
                        If Me.RepositoryItemProgressBar1.Maximum <> maxValue Then
                            Me.RepositoryItemProgressBar1.Maximum = maxValue
                        End If
                    End If
                End If
                ' With no positive maximum, the bar is left untouched. Otherwise it is made
                ' visible if hidden, and its value grows by one from whatever EditValue holds.
                If Me.RepositoryItemProgressBar1.Maximum > 0 Then
                    If Me.ProgresStatusBarEditItem.Visibility = BarItemVisibility.Never Then
                        Me.ProgresStatusBarEditItem.Visibility = BarItemVisibility.Always
                    End If
                    Me.ProgresStatusBarEditItem.EditValue = CInt(Me.ProgresStatusBarEditItem.EditValue) + 1
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateStatusBarText(ByVal Status As String)
        Me.StatusBarStaticItem.Caption = Status
    End Sub

    ''' <summary>
    ''' Wraps CreateNewJobTabPage with no caption and a close button. The Integer tab index is
    ''' returned boxed as Object.
    ''' </summary>
    Private Function CreateNewtabcJobs(ByVal type As JobsGridType) As Object
        Return CreateNewJobTabPage(type, "", True)
    End Function

    ''' <summary>
    ''' Adds a tab to tabcJobs and returns its index, or -1 after logging if anything throws. A
    ''' non-empty Text becomes the caption as given, and an empty one is built from the current
    ''' search fields for the grid type.
    ''' </summary>
    Private Function CreateNewJobTabPage(ByVal type As JobsGridType, ByVal Text As String, ByVal AllowClose As Boolean) As Integer
        Try
            Dim JobTab As New DevExpress.XtraTab.XtraTabPage
            If (JobTab IsNot Nothing) Then
                If (AllowClose = True) Then
                    JobTab.ShowCloseButton = DefaultBoolean.True
                Else
                    JobTab.ShowCloseButton = DefaultBoolean.False
                End If
                tabcJobs.TabPages.Add(JobTab)
                If (Text.Length < 1) Then
                    If (type = JobsGridType.Period) Then
                        JobTab.Name = "Search"
                        ' A search covering a single day shows one date, for example "Search
                        ' [01/02/2024]". A longer range shows both ends, joined by " - ".
                        If (DateDiff(DateInterval.Day, m_SearchByPeriod.FromDate.Value, m_SearchByPeriod.ToDate.Value) = 0) Then
                            JobTab.Text = "Search [" & FormatDateTime(m_SearchByPeriod.FromDate.Value, DateFormat.ShortDate) & "]"
                        Else
                            JobTab.Text = "Search [" & FormatDateTime(m_SearchByPeriod.FromDate.Value, DateFormat.ShortDate) & " - " & FormatDateTime(m_SearchByPeriod.ToDate.Value, DateFormat.ShortDate) & "]"
                        End If
                        ' The Tag holds the search criteria object, so the tab keeps the
                        ' parameters it was created from.
                        JobTab.Tag = m_SearchByPeriod
                    ElseIf (type = JobsGridType.Suppliers) Then
                        ' A Suppliers tab gets only a Name here, so its caption stays empty when
                        ' no Text is given.
                        JobTab.Name = "Suppliers"
                    ElseIf (type = JobsGridType.JobID) Then
                        ' The name joins the prefix and the ID with an underscore. Job 42 gives
                        ' the name JobIDTabName_42 and the caption "JobIDTabName (Job# 42)", both
                        ' using the field's actual value.
                        JobTab.Name = JobIDTabName & "_" & m_SearchByJobID.ToString
                        JobTab.Tag = m_SearchByJobID
                        JobTab.Text = String.Format("{0} (Job# {1})", JobIDTabName, m_SearchByJobID)
                    ElseIf (type = JobsGridType.Asset) Then
                        ' The asset filter text is appended straight to the name and also shown in
                        ' brackets in the caption.
                        JobTab.Name = JobAssetTabName & m_SearchByAssetID.FilterText
                        JobTab.Text = String.Format("{0} ({1})", JobAssetTabName, m_SearchByAssetID.FilterText)
                        JobTab.Tag = m_SearchByAssetID
                    End If
                Else
                    JobTab.Text = Text
                End If
                Return tabcJobs.TabPages.IndexOf(JobTab)
            Else
                Return -1
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error create new booking tab.", "Creating a new booking tab operation was " & _
                "not finished due to a system error.", "Please check the error below and try again.", ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Places a grid on an existing tab and selects that tab. The index must point to a real tab,
    ''' such as the non-negative result of CreateNewJobTabPage.
    ''' </summary>
    Private Sub AddBookingGridToTab(ByVal index As Integer, ByVal grid As DevExpress.XtraGrid.GridControl)
        tabcJobs.TabPages(index).Controls.Add(grid)
        tabcJobs.SelectedTabPageIndex = index
    End Sub

    ''' <summary>
    ''' Aborts the job loading threads that are still running. The three supplier threads are
    ''' aborted only when includeSupplierAvailabilityThread is True, while the current grid thread
    ''' is always included.
    ''' </summary>
    Private Sub KillAllThreads(ByVal includeInternetThread As Boolean, ByVal includeSupplierAvailabilityThread As Boolean)
        KillThread(m_currentJobsThread)
        KillThread(m_searchJobsThread)
        KillThread(m_jobIdJobsThread)
        KillThread(m_assetJobsThread)
        If (includeSupplierAvailabilityThread = True) Then
            KillThread(m_supplierThread1)
            KillThread(m_supplierThread2)
            KillThread(m_supplierSearch)
        End If
        KillThread(m_currentGridJobsThread)
    End Sub

    ''' <summary>
    ''' A thread that is Nothing or has already finished is ignored. Only a live thread receives
    ''' Abort.
    ''' </summary>
    Private Sub KillThread(ByVal thread As Threading.Thread)
        If (thread IsNot Nothing) Then
            If (thread.IsAlive = True) Then
                thread.Abort()
            End If
        End If
    End Sub
#End Region
End Class
