' Builds the job filter submenus from the job priority and job type tables and wires the main
' form's ribbon buttons to search dialogs, management forms, layout saving and grid export. Each
' filter check item is registered with BarManager1, linked under a returned submenu, tagged with
' its row id and given a click handler. Search handlers fill one of the m_SearchBy fields and then
' call GetJobs with the matching JobDataSetType. RefreshMe uses m_OperationProcessing to skip a
' refresh while one is already running, and a background task keeps creating alerts until the form
' is disposed. Most exports hand CurrentGrid's main view to m_gridExport, while PDF export builds
' its own printing link whose header handler draws licensee details and the logo from
' GlobalApp.Settings.
Imports System.Threading
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports Aldatec.Library
Imports Aldatec.UI
Imports FilterType = Aldatec.UI.FilterType
Imports DevExpress.XtraPrinting
Imports System.IO
Imports Aldatec.Reporting
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Aldatec.Library.Errors
Imports Excel
Imports Aldatec.Library.DevEx
Imports DevExpress.XtraEditors
Imports System.Threading.Tasks

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Jobs"

#Region "Jobs Menus"

    ''' <summary>
    ''' Returns a submenu with one check item per job priority row, captioned from
    ''' PriorityDescription and tagged with JobPriorityId, so FilterMenuItem_JobPriority_ItemClick
    ''' can read the id from the clicked item. Any exception, including a DBNull description that
    ''' CType cannot turn into a String, makes the method return Nothing. The submenu has already
    ''' been added to BarManager1 by then.
    ''' </summary>
    Private Function CreateJobPriorityFilterMenu() As BarSubItem

        Try
            Dim result As New BarSubItem
            result.Caption = GridDevExController.PrepareString(FilterType.All_Jobs_By_Priority.ToString())
            result.Name = "bciFilter_" & FilterType.All_Jobs_By_Priority.ToString()
            result.Visibility = BarItemVisibility.Always

            ' Items are added to the bar manager's Items collection before they are linked; each
            ' check item below follows the same order.
            BarManager1.Items.Add(result)

            ' A Nothing table skips the loop, so the caller gets an empty but registered submenu.
            Dim m_JobPrioritys As DataTable = Library.JobPriority.getAll()
            'get the list of all job priorities.
            If Not m_JobPrioritys Is Nothing Then
                ' Index makes each check item name unique. For example, the third row gets
                ' "bciFilter_All_Jobs_By_Priority_2".
                Dim Index As Integer = 0
                For Each priority As DataRow In m_JobPrioritys.Rows
                    Dim CheckItem As New BarCheckItem
                    CheckItem.Caption = CType(priority.Item("PriorityDescription"), String)
                    CheckItem.Name = String.Concat("bciFilter_", FilterType.All_Jobs_By_Priority.ToString(), "_" & Index)
                    CheckItem.Visibility = BarItemVisibility.Always
                    ' The id object is stored exactly as it was read from the row, so handlers
                    ' must cast it themselves.
                    CheckItem.Tag = priority.Item("JobPriorityId")
                    AddHandler CheckItem.ItemClick, AddressOf FilterMenuItem_JobPriority_ItemClick
                    BarManager1.Items.Add(CheckItem)

                    result.ItemLinks.Add(CheckItem)

                    Index = Index + 1
                Next
            End If

            ' Clearing the variable only drops this local reference to the table.
            m_JobPrioritys = Nothing

            Return result

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as the priority menu, but for job types. Captions come from TypeCode, tags hold
    ''' JobTypeId, and clicks go to FilterMenuItem_JobType_ItemClick. It returns Nothing on any
    ''' exception.
    ''' </summary>
    Private Function CreateJobTypeFilterMenu() As BarSubItem

        Try
            Dim result As New BarSubItem
            result.Caption = GridDevExController.PrepareString(FilterType.All_Jobs_By_Job_Type.ToString())
            result.Name = "bciFilter_" & FilterType.All_Jobs_By_Job_Type.ToString()
            result.Visibility = BarItemVisibility.Always

            BarManager1.Items.Add(result)

            Dim m_JobTypes As DataTable = Library.JobType.getAll()
            'get the list of all job types.
            If Not m_JobTypes Is Nothing Then
                Dim Index As Integer = 0
                For Each jobtyperow As DataRow In m_JobTypes.Rows
                    Dim CheckItem As New BarCheckItem
                    CheckItem.Caption = CType(jobtyperow.Item("TypeCode"), String)
                    CheckItem.Name = String.Concat("bciFilter_", FilterType.All_Jobs_By_Job_Type.ToString(), "_" & Index)
                    CheckItem.Visibility = BarItemVisibility.Always
                    CheckItem.Tag = jobtyperow.Item("JobTypeId")
                    AddHandler CheckItem.ItemClick, AddressOf FilterMenuItem_JobType_ItemClick
                    BarManager1.Items.Add(CheckItem)

                    result.ItemLinks.Add(CheckItem)

                    Index = Index + 1
                Next
            End If

            m_JobTypes = Nothing

            Return result

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Unchecks the check items linked directly under QuickFilterBarSubItem and those one level
    ''' down inside its direct submenus, such as the priority and job type menus. Deeper nesting is
    ''' not visited. Errors are logged rather than raised.
    ''' </summary>
    Private Sub ResetFilterMenuCheckedItems()
        Try
            For Each clink As BarItemLink In QuickFilterBarSubItem.ItemLinks

                Dim checkitem As BarCheckItem = TryCast(clink.Item, BarCheckItem)
                If Not checkitem Is Nothing Then
                    checkitem.Checked = False
                Else
                    'check if this item is a containeritem
                    Dim subitem As BarSubItem = TryCast(clink.Item, BarSubItem)
                    If Not subitem Is Nothing Then
                        For Each subclink As BarItemLink In subitem.ItemLinks
                            checkitem = TryCast(subclink.Item, BarCheckItem)
                            If Not checkitem Is Nothing Then
                                checkitem.Checked = False
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

#End Region

#End Region

#Region "Alerts"

    ''' <summary>
    ''' The alert control's refreshJob event triggers the same guarded refresh as the Refresh
    ''' button.
    ''' </summary>
    Private Sub ctrAlert1_refreshJob() Handles ctrMaintenaceAlert1.refreshJob
        RefreshMe()
    End Sub

    Private Sub LoadAlert()
        Try
            ' The alert control is initialised only when the user has view permission on
            ' "MaintenanceAlert" with id 0; otherwise it is left untouched.
            If NewSecurity.Security.HasViewPermission("MaintenanceAlert", 0) Then
                ctrMaintenaceAlert1.InitMe()
            End If
        Catch ex As Exception
            LogError.Write(ex)
        End Try

    End Sub

    'Create a long running task that creates the alerts every 10 seconds until the form is disposed.
    Private Sub StartCreateAlerts()
        'See if user is available in the system.
        If GlobalApp.UsUserID > 0 Then
            ' The loop runs on a thread-pool task with CancellationToken.None, so the IsDisposed
            ' check is its only exit. After the form is disposed, at most one more CreateAlerts
            ' call can start. Exceptions from CreateAlerts are swallowed so a single failure does
            ' not end the loop.
            Task.Factory.StartNew(Sub()
                                      While (True)
                                          If Me.IsDisposed Then
                                              Exit While
                                          End If
                                          'create the alerts.
                                          Try
                                              PMScheduleAlert.CreateAlerts()
                                          Catch ex As Exception
                                          End Try

                                          ' The 10000 ms pause comes after each run, so
                                          ' consecutive runs start 10 seconds plus the run's own
                                          ' duration apart.
                                          Thread.Sleep(10000)

                                      End While
                                  End Sub, System.Threading.CancellationToken.None, TaskCreationOptions.DenyChildAttach, TaskScheduler.Default)


        End If
    End Sub
#End Region

    ''' <summary>
    ''' Turns the view's selected row handles into their DataRows, in the order GetSelectedRows
    ''' returns them. It returns Nothing only when that array is Nothing, and an empty selection
    ''' gives an empty list. An entry can be Nothing where a handle has no data row, such as a group
    ''' row.
    ''' </summary>
    Private Function GetDragData(ByVal view As GridView) As List(Of DataRow)
        Dim SelectedRows = view.GetSelectedRows()
        If SelectedRows Is Nothing Then
            Return Nothing
        End If
        Dim rowCount = SelectedRows.Length
        Dim selectedDataRows As New List(Of DataRow)
        Dim didx As Integer

        For didx = 0 To rowCount - 1
            Dim row As DataRow = view.GetDataRow(SelectedRows(didx))
            selectedDataRows.Add(row)
        Next
        Return selectedDataRows
    End Function

    Private Sub AddChangeBookingOperatorOrMachine(currentNode As TreeNode, grid As GridControl, currentRow As DataRow)
        Try
            ' Only nodes whose parent caption is exactly "Operator" or "Machine" are handled. The
            ' comparison is case-sensitive.
            If Not currentNode.Parent Is Nothing AndAlso (currentNode.Parent.Text.Equals("Operator") OrElse currentNode.Parent.Text.Equals("Machine")) Then
                Dim id As Integer
                ' The node's ImageKey carries its numeric id; a key that does not parse as an
                ' integer ends the call.
                If Integer.TryParse(currentNode.ImageKey, id) Then
                    Select Case currentNode.Parent.Text
                        Case "Machine"
                    End Select
                Else
                    Return
                End If

            End If


        Catch ex As System.Exception
            ' Failures are reported to the user through a message box with OK and an error icon.
            LogError.Write("System error adding/changing job operator or machine.",
                                "Adding/changing job operator or machine was not finished due to a system error.",
                                "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


#Region "Form Actions"

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All load-time setup is delegated to OnFormLoad.
        OnFormLoad()
    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        OnFormClosingEvent()
    End Sub

    Private Sub bbiNewJob_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewJob.ItemClick
        NewJobForm()
    End Sub

    Private Sub bbiNewInventoryItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewInventoryItem.ItemClick
        ' Opens the inventory item form modelessly in Add mode; each click opens a new instance.
        Dim AddEditInventoryItem As New AddEditInventoryItemForm(AddEditInventoryItemForm.Operation.Add)
        AddEditInventoryItem.Show()
    End Sub

    Private Sub bbiNewFuelLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewFuelLog.ItemClick
        Dim addEditAssetFuelLogForm As New AddEditAssetFuelLogForm(AddEditAssetFuelLogForm.Operation.Add, -1)
        addEditAssetFuelLogForm.Show()
    End Sub

    Private Sub bbiNewReading_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewReading.ItemClick
        Dim addreadingForm As New AddReadingForm(AddReadingForm.Operation.Add, -1)
        ' Saving a reading raises ReadingValueChanged, which reloads the alerts. The handler stays
        ' attached for the life of that form.
        AddHandler addreadingForm.ReadingValueChanged, AddressOf ReadingValueChangesEvent
        addreadingForm.Show()
    End Sub

    Private Sub ReadingValueChangesEvent()
        ' Reloads only the alert panel, not the job grid.
        LoadAlert()
    End Sub

    Private Sub bbiRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        RefreshMe()
    End Sub

    Private Sub RefreshMe()
        ' m_OperationProcessing is a re-entrancy guard: a call made while a refresh is already
        ' running returns without doing anything.
        If Not m_OperationProcessing Then
            m_OperationProcessing = True
            ' Jobs are reloaded before alerts, and the flag is cleared only after both steps.
            RefreshJobs()
            LoadAlert()
            m_OperationProcessing = False

        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Runs a date-range job search only when the dialog returns OK.
    ''' </summary>
    Private Sub SearchDateRangeBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchDateRangeBarButtonItem.ItemClick
        Using filterByDate As New FilterByDate()
            If filterByDate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The period filter is created once with Begin_with and empty text. Later searches
                ' overwrite only its dates, so any text or option already on it is kept.
                If m_SearchByPeriod Is Nothing Then
                    m_SearchByPeriod = New FilterText(SearchTextOptions.Begin_with, "")
                End If
                m_SearchByPeriod.FromDate = filterByDate.FromDate
                m_SearchByPeriod.ToDate = filterByDate.ToDate
                GetJobs(JobDataSetType.Search)
                ' Column visibility is re-applied after the search reloads the grid.
                ApplyVisibilityGridColumnSettings()
            End If
        End Using
    End Sub

    Private Sub bbiSearchJobID_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSearchJobID.ItemClick

        Using NewInput As New AskForInputDialog()
            NewInput.HideSearch = True
            NewInput.Text = "Job ID Search"
            NewInput.PromptMessage = "Job ID:"

            If NewInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Both checks must pass. For example, "42" loads job 42, while "abc" fails
                ' IsNumeric and leaves m_SearchByJobID untouched. "1.5" passes IsNumeric but fails
                ' TryParse, which sets m_SearchByJobID to 0 and skips GetJobs.
                If IsNumeric(NewInput.InputText) AndAlso Integer.TryParse(NewInput.InputText, m_SearchByJobID) Then
                    GetJobs(JobDataSetType.JobID)
                End If
            End If
        End Using

    End Sub

    Private Sub bbiSearchAsset_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSearchAsset.ItemClick

        Using frmAssetID As New FilterAssetID()
            ' The dialog is given GetBookingByAssetID as a delegate. The job query runs only if
            ' the dialog invokes it, and nothing here reads the dialog's result.
            frmAssetID.FilterByAssetSub = AddressOf GetBookingByAssetID
            frmAssetID.ShowDialog()
        End Using

    End Sub

    Private Sub GetBookingByAssetID(ByVal fromDate As Date, toDate As Date, ByVal AssetID As String, ByVal opt As SearchTextOptions)
        ' Unlike the period filter, the asset filter is replaced with a new FilterText on every
        ' call, carrying the given option, asset text and date range.
        m_SearchByAssetID = New FilterText(opt, AssetID)
        m_SearchByAssetID.FromDate = fromDate
        m_SearchByAssetID.ToDate = toDate
        GetJobs(JobDataSetType.Asset)
    End Sub


#End Region


#Region "Export"


    ''' <summary>
    ''' Exports the current grid to PDF through a fresh printing system, in landscape with 25-unit
    ''' margins on every side. The header handler must be attached before CreateDocument, which
    ''' raises the area events. The file name is asked for only after the document is built.
    ''' </summary>
    Private Sub ExportToPDFBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToPDFBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            Dim view As GridView = TryCast(CurrentGrid.MainView, GridView)
            If Not view Is Nothing Then
                ' AutoWidth is switched off on the live view so the columns keep their own widths,
                ' and the setting remains on the view after the export.
                view.OptionsPrint.AutoWidth = False
                '  PrintableComponentLink
                Dim ps = New PrintingSystemBase()
                Dim link1 = New DevExpress.XtraPrintingLinks.PrintableComponentLinkBase(ps)
                link1.Component = CurrentGrid
                link1.Margins.Left = 25
                link1.Margins.Right = 25
                link1.Margins.Top = 25
                link1.Margins.Bottom = 25
                link1.Landscape = True

                AddHandler link1.CreateReportHeaderArea, AddressOf link_CreateReportHeaderArea
                link1.CreateDocument()
                ' An empty path, as returned when no file is chosen, skips the export, but the
                ' link and printing system are still disposed below.
                Dim fullpath As String = ExportTo.GetFileName(String.Format("*.{0}", "pdf"), "PDF document (*.pdf)|*.pdf")

                If Not String.IsNullOrEmpty(fullpath) Then
                    ' A failed export or failed open of the file is reported to the user.
                    Try
                        ' The file is opened right after it is written; a failure in either step
                        ' goes to the same user-facing error.
                        link1.PrintingSystemBase.ExportToPdf(fullpath)
                        ExportTo.OpenExportedFile(fullpath)
                    Catch ex As Exception
                        LogError.Write("System error exporting to PDF.",
                                 "Exporting to PDF was not finished due to a system error.",
                                 "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
                    End Try
                End If
                ' The link is disposed before the printing system it was built on.
                link1.Dispose()
                ps.Dispose()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the PDF header. Two right-aligned Verdana 8 text lines sit in boxes 500 wide starting
    ''' at x=500 (y 0 and y 30), an empty brick sits at y 60, and the logo is stretched into 250×50
    ''' at the top left. Nothing is drawn when GlobalApp.Settings is Nothing. Logo errors are
    ''' ignored so the text header still appears, while other errors are shown to the user.
    ''' </summary>
    Private Shared Sub link_CreateReportHeaderArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        Try
            e.Graph.BackColor = System.Drawing.Color.Transparent
            Dim ss = GlobalApp.Settings

            If Not ss Is Nothing Then
                ' The first line joins the licensee name with the phone and fax from settings; the
                ' second joins the email and URL.
                Dim address As String = String.Format("{0}, Telephone: {1} – Fax Number: {2}", GlobalApp.ConnLicensee, ss.Phone, ss.Fax)
                Dim email As String = String.Format("Email: {0} – URL: {1}", ss.Email, ss.URL)

                Dim tbrick1 As TextBrick
                tbrick1 = e.Graph.DrawString(address, New System.Drawing.RectangleF(500, 0.0F, 500, 24))
                tbrick1.HorzAlignment = DevExpress.Utils.HorzAlignment.Far
                tbrick1.BorderColor = System.Drawing.Color.Transparent
                tbrick1.Font = New Font("Verdana", 8)

                Dim tbrick2 As TextBrick
                tbrick2 = e.Graph.DrawString(email, New System.Drawing.RectangleF(500, 30, 500, 24))
                tbrick2.HorzAlignment = DevExpress.Utils.HorzAlignment.Far
                tbrick2.BorderColor = System.Drawing.Color.Transparent
                tbrick2.Font = New Font("Verdana", 8)

                Dim tbrick3 As TextBrick
                ' The empty 100×10 brick spans y 60 to 70, below the second text line, which ends
                ' at y 54.
                tbrick3 = e.Graph.DrawString(String.Empty, New System.Drawing.RectangleF(500, 60, 100, 10))
                tbrick3.HorzAlignment = DevExpress.Utils.HorzAlignment.Far
                tbrick3.BorderColor = System.Drawing.Color.Transparent

                Try
                    ' Equivalent to Not ss.Logo Is Nothing: the image is drawn only when logo
                    ' bytes exist.
                    If ss.Logo Is Nothing = False Then
                        Dim imagedata As Byte() = ss.Logo
                        'Convert bytes back to an Image object:
                        Dim bm As New Bitmap(New System.IO.MemoryStream(imagedata))
                        Dim ph As DevExpress.XtraPrinting.PageImageBrick
                        ph = e.Graph.DrawPageImage(bm, New System.Drawing.RectangleF(0, 0.0F, 250, 50), BorderSide.None, System.Drawing.Color.Transparent)
                        ph.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
                        ph.SizeMode = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
                    End If
                Catch
                End Try
            End If
        Catch ex As Exception
            LogError.Write("System error adding header details into the report.",
                                 "Adding header details into the report was not finished due to a system error.",
                                 "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub ExportToHTMLBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToHTMLBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            ' ExportView is set on every click so each export uses whichever grid is current at
            ' that moment; the same applies to every format below.
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToHTML()
        End If
    End Sub

    Private Sub ExportToMHTBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToMHTBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToMHT()
        End If
    End Sub

    Private Sub ExportToXLSBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToXLSBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToXLS()
        End If
    End Sub

    Private Sub ExporttoXLSXBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExporttoXLSXBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToXLSX()
        End If
    End Sub

    Private Sub ExportToRTFBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToRTFBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToRTF()
        End If
    End Sub

    Private Sub ExportToTextBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToTextBarButtonItem.ItemClick
        If Not CurrentGrid Is Nothing Then
            m_gridExport.ExportView = CurrentGrid.MainView
            m_gridExport.ExportToText()
        End If
    End Sub
#End Region

#Region "Views"

    Private Sub LayoutsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LayoutsBarButtonItem.ItemClick
        Try
            If Not CurrentGrid Is Nothing Then
                ' When m_defaultLayout is empty, the views are loaded before the dialog opens.
                If String.IsNullOrEmpty(m_defaultLayout) Then
                    LoadMyViews()
                End If

                ' The dialog receives the current grid's serialized layout, the selected layout id
                ' and the Main form id.
                Using ViewForm As New SaveUserViewDialog(MainShared.GetGridLayout(CurrentGrid.MainView), SelectedGridLayoutID, FormIDs.Main)
                    ViewForm.ShowDialog()
                End Using
                ' Views are reloaded after the dialog closes, whatever its result, so the list
                ' reflects anything the dialog saved.
                LoadMyViews()
            End If
        Catch ex As System.Exception
            LogError.Write("System error getting current booking grid layout.",
                                 "Getting current booking grid layout operation was not finished due to a system error.",
                                 "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region


#Region "Security"


    Private Sub ManageUsersBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles bbiManageUsers.ItemClick

        ' Keeps a single security window by matching the form's Name property, not its type; an
        ' existing one is shown and brought to the front instead of opening another.
        For Each c As Windows.Forms.Form In Windows.Forms.Application.OpenForms
            If c.Name = "frmSecurity" Then 'The form is already open.
                c.Show()
                c.BringToFront()
                Return
            End If
        Next

        Dim FormSecurity As frmSecurity = New frmSecurity
        FormSecurity.Show()
    End Sub


#Region "Asset Management"


    Private Sub bttPMSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bttPMSchedule.ItemClick
        ' Like the other management buttons below, this opens a new modeless instance on every
        ' click, with no single-instance check.
        Dim FormManagePM As New frmManagePMForm
        FormManagePM.Show()
    End Sub

    Private Sub bbiManageAssets_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageAssets.ItemClick
        Dim AssetMng As ManageAssetsForm = New ManageAssetsForm
        AssetMng.Show()
    End Sub

    Private Sub bbiManageInventoryItems_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageInventoryItems.ItemClick
        Dim assetMng As ManageInventoryItemsForm = New ManageInventoryItemsForm
        assetMng.Show()
    End Sub


    Private Sub bbiManageFuelLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageFuelLog.ItemClick
        Dim assetFuel As ManageAssetFuelLogForm = New ManageAssetFuelLogForm
        assetFuel.Show()
    End Sub

#End Region

#Region "Purchasing"


    Private Sub bbiManagePurchaseOrders_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManagePurchaseOrders.ItemClick
        ' Shows a message box only; no form is opened.
        DevExpress.XtraEditors.XtraMessageBox.Show("Not implemented yet.")
    End Sub


#End Region

#Region "Templates"


    Private Sub bbiManageTemplates_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageTemplates.ItemClick
        Dim mgInstrTemplate As ManageInstructionTemplatesForm = New ManageInstructionTemplatesForm
        mgInstrTemplate.Show()
    End Sub


#End Region

#Region "Lookup"

    Private Sub bbiManageAssetTypes_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageAssetTypes.ItemClick
        ' The asset types button opens ManageMachineForm.
        Dim ManageMachineForm As ManageMachineForm = New ManageMachineForm
        ManageMachineForm.Show()
    End Sub

    Private Sub bbiManageMakeModels_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageMakeModels.ItemClick
        Dim ManageMakeModelF As ManageMakeModelForm = New ManageMakeModelForm
        ManageMakeModelF.Show()
    End Sub


    Private Sub bbiManageLabourType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageLabourType.ItemClick
        Dim ManageLabourTypeF As ManageLabourType = New ManageLabourType
        ManageLabourTypeF.Show()
    End Sub


    Private Sub bbiJobType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiJobType.ItemClick
        Dim ManageJobTypeF As frmJobTypes = New frmJobTypes
        ManageJobTypeF.Show()
    End Sub


    Private Sub bbiManageMeasureUnitForm_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageMeasureUnitForm.ItemClick
        Dim ManageMeasureUnitF As ManageMeasureUnitForm = New ManageMeasureUnitForm
        ManageMeasureUnitF.Show()
    End Sub

    Private Sub bbiManageInventoryType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageInventoryType.ItemClick
        Dim ManageInventoryTypeF As ManageInventoryTypeForm = New ManageInventoryTypeForm
        ManageInventoryTypeF.Show()
    End Sub

    Private Sub bbiManageTaxCodes_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageTaxCodes.ItemClick
        Dim ManageTaxCodeF As ManageTaxCodeForm = New ManageTaxCodeForm
        ManageTaxCodeF.Show()
    End Sub

    Private Sub bbiManageStore_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageStore.ItemClick
        Dim ManageStoreF As ManageStoreForm = New ManageStoreForm
        ManageStoreF.Show()
    End Sub

    Private Sub bbiManageManufacturer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageManufacturer.ItemClick
        Dim ManufacturerF As ManageManufacturerForm = New ManageManufacturerForm
        ManufacturerF.Show()
    End Sub

    Private Sub bbiManageSupplier_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageSupplier.ItemClick
        Dim SupplierF As ManageSupplierForm = New ManageSupplierForm
        SupplierF.Show()
    End Sub

    Private Sub bbiManageSupplierType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageSupplierType.ItemClick
        Dim SupplierTypeF As ManageSupplierTypeForm = New ManageSupplierTypeForm
        SupplierTypeF.Show()
    End Sub

#Region "Fuel"

    Private Sub bbiManageFuelBrand_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageFuelBrand.ItemClick
        Dim frmFuelBrand As ManageFuelBrandForm = New ManageFuelBrandForm
        frmFuelBrand.Show()
    End Sub

    Private Sub bbiManageFuelType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageFuelType.ItemClick
        Dim frmFuelType As ManageFuelTypeForm = New ManageFuelTypeForm
        frmFuelType.Show()
    End Sub

#End Region

#End Region

#Region "Customers"


    Private Sub bbiPortfolioType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPortfolioType.ItemClick
        Dim ManagePortfolioTypesF As ManagePortfolioTypes = New ManagePortfolioTypes
        ManagePortfolioTypesF.Show()
    End Sub

    Private Sub bbiPortfolio_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPortfolio.ItemClick
        ' The portfolio button opens ManageOperatorForm.
        Dim PortfolioF As ManageOperatorForm = New ManageOperatorForm
        PortfolioF.Show()
    End Sub

    Private Sub bbiBroker_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBroker.ItemClick
        Dim brokerForm As frmBroker = New frmBroker
        ' Shown modally, so the form is not disposed on close and is disposed explicitly after the
        ' dialog returns.
        brokerForm.ShowDialog()
        brokerForm.Dispose()
    End Sub
#End Region

    Private Sub bbiManageMyPreference_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageMyPreference.ItemClick

        'ManageUserSettings
        Dim PreferanceForm As ManageUserSettings = New ManageUserSettings
        ' The preferences dialog is modal; its result is kept so the form can be disposed before
        ' the result is checked.
        Dim dlgResult As Windows.Forms.DialogResult = PreferanceForm.ShowDialog
        PreferanceForm.Dispose()

        If dlgResult = Windows.Forms.DialogResult.OK Then
            'retrieve user setting
            m_userSetting = UserSetting.CurrentUserSettings()
            If Not m_userSetting Is Nothing Then
                ' Layout and security are reapplied only when a UserView exists for the saved
                ' UserViewID; otherwise nothing visible changes.
                Dim uv As UserView = UserView.GetObject(m_userSetting.UserViewID)
                If Not uv Is Nothing Then
                    ' The stored BookingLayout value is cast to JobLayout and then drives the
                    ' buttons, the tab page and the grid layout in that order.
                    BookingTabPageLayout = CType(m_userSetting.BookingLayout, JobLayout)
                    SelectedGridLayoutID = m_userSetting.UserViewID
                    SelectedGridLayout = uv.Layout
                    ApplyTabPageLayoutOnButtons(BookingTabPageLayout)
                    SetTabPageLayout(BookingTabPageLayout)
                    SetSelectedLayoutToJobsGrid(uv.Layout, m_userSetting.UserViewID)
                    ' Menu and widget security are reapplied last, after the layout changes; the
                    ' widget call receives Nothing for both arguments.
                    ApplySecurityOnMenus()
                    applySecurityOnWidgets(Nothing, Nothing)
                End If
            End If
        End If

    End Sub


#End Region


End Class
