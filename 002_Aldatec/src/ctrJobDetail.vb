' A user control that shows one job: its description, durations, readings and assignee, a gallery
' of prestart images, and tabs for instructions, labour, inventory, notes and attachments. InitMe
' resets the fields and starts LoadJobDetails. LoadJobDetails fetches the job row asynchronously,
' cancels any earlier load through the shared mCanceltoken, and posts showData back to the UI
' thread. showData fills the fields and the gallery, then refreshes only the selected tab. Other
' tabs load when the user selects them, and m_ChangeByCode stops that lazy refresh while code
' toggles pages.
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout.Utils
Imports Aldatec.Library
Imports Aldatec.Library.Common
Imports Aldatec.Library.DAL
Imports Aldatec.Library.ISO
Imports Aldatec.Library.NewSecurity
Imports Allocate365.Library
Imports DevExpress.XtraRichEdit.API.Layout
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraBars.Docking
Imports Aldatec.Library.DAL.MainScreen
Imports DevExpress.XtraLayout
Imports Aldatec.Library.Enums
Imports System.Threading
Imports Excel.Core
Imports DevExpress.Data.WcfLinq.Helpers
Public Class ctrJobDetail
    ''' <summary>
    ''' Id of the job on display; 0 means none. InitMe compares against it to skip a reload, and
    ''' SelectedPageChanged ignores tab switches while it is 0 or below.
    ''' </summary>
    Private mJobId As Integer = 0
    ''' <summary>
    ''' Filled from the IDAsset column of the loaded row and cleared by InitMe before each load.
    ''' </summary>
    Private mIDAsset As Integer = 0
    Private m_TabEnable As Boolean = True

    Public Property TabEnable() As Boolean
        Get
            Return m_TabEnable
        End Get
        Set(value As Boolean)
            ' m_ChangeByCode is raised around the loop, so any SelectedPageChanged caused by
            ' enabling or disabling pages does not start a tab refresh.
            m_TabEnable = value
            m_ChangeByCode = True
            For Each tab As DevExpress.XtraTab.XtraTabPage In tabcJobDetails.TabPages
                tab.PageEnabled = m_TabEnable
            Next
            m_ChangeByCode = False
        End Set
    End Property

    ''' <summary>
    ''' With fored False, a repeated id is ignored: InitMe(5, False) twice loads once, while
    ''' InitMe(5, True) reloads. ResetMe zeroes mJobId, so the id is assigned after the reset.
    ''' </summary>
    Public Sub InitMe(ByVal Jobid As Integer, ByVal fored As Boolean)
        Try
            If (Jobid = mJobId) AndAlso Not fored Then Exit Sub

            ResetMe()
            mJobId = Jobid
            mIDAsset = 0
            FileAttachment1.SourceId = mJobId
            FileAttachment1.DisableShowHideFromOperator = True

            ' Runs on the first call only: it sets the attachment source type, applies attachment
            ' add and delete rights, and applies the tab permissions once.
            If mIsFirst Then
                mIsFirst = False
                FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.JOB

                FileAttachment1.InitMe(GlobalApp.AttachmentLocation, GlobalApp.UsUserID, Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
                FileAttachment1.ApplySecurity2025(Security.HasAddPermission("JobAttachment", 0), Security.HasDeletePermission("JobAttachment", 0))
                ApplySecurity()
            End If

            ' An id of 0 or below leaves the control in its reset, empty state.
            If mJobId > 0 Then LoadJobDetails()

        Catch ex As Exception
            ' Any failure during reset or setup is shown to the user instead of being thrown to
            ' the caller.
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses Invoke, which waits, to rerun itself on the UI thread, then rebuilds the gallery from
    ''' the job's image rows. checkImage counts the images added, and any exception is discarded.
    ''' </summary>
    Private Sub showPrestartImages(ByVal token As CancellationToken)
        Dim checkImage As Integer = 0
        Try
            If token.IsCancellationRequested Then Exit Sub
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(Sub()
                                                showPrestartImages(token)  ' gọi lại chính hàm này trên UI thread
                                            End Sub))
                Exit Sub
            End If

            ' The gallery is cleared before the query, so old images are gone even when no table
            ' comes back.
            imgList_PrestartImages.Gallery.Groups.Clear()
            Dim ds As DataSet = Library.JobExtended.getPrestartImages(mJobId)
            If ds.Tables.Count = 0 Then Exit Sub

            Dim sImageName As String = ""
            imgList_PrestartImages.Gallery.AllowHoverImages = False

            Dim galleryGroup As New DevExpress.XtraBars.Ribbon.GalleryItemGroup
            For Each dr As DataRow In ds.Tables(0).Rows
                ' Only non-null strings longer than 1000 characters are decoded, so shorter or
                ' null values add nothing to the gallery.
                If Not DBNull.Value.Equals(dr("imgString")) AndAlso dr("imgString").ToString.Length > 1000 Then
                    Dim _img As Image = Utils.convertBased642Image(dr("imgString").ToString)
                    If _img IsNot Nothing Then
                        Dim galleryItem1 As New DevExpress.XtraBars.Ribbon.GalleryItem(_img, Nothing, "", "", 0, 0, Nothing, "")
                        ' The decoded image is kept in Tag so the double-click handler can open it
                        ' without decoding again.
                        galleryItem1.Tag = _img

                        galleryGroup.Items.Add(galleryItem1)
                        checkImage += 1
                    End If
                End If
            Next
            ' The group is added even when it holds no items.
            imgList_PrestartImages.Gallery.Groups.Add(galleryGroup)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub imgList_PrestartImages_DoubleClick(sender As Object, e As EventArgs) Handles imgList_PrestartImages.DoubleClick
        Dim gallery As GalleryControl = DirectCast(sender, GalleryControl)
        ' Hit-tests at the current mouse position, so a double-click on empty gallery space does
        ' nothing.
        Dim info As DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitInfo = gallery.CalcHitInfo(gallery.PointToClient(MousePosition))
        If info.HitTest = DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitTest.GalleryItem Then
            If Not info.GalleryItem Is Nothing AndAlso Not info.GalleryItem.Tag Is Nothing Then
                Dim viewfrm As frmViewImage = Nothing
                ' Reuses an open frmViewImage found by name, so later double-clicks swap the image
                ' in one window instead of opening new ones.
                For Each frm As Form In Application.OpenForms
                    If frm.Name = "frmViewImage" Then
                        viewfrm = CType(frm, frmViewImage)
                        Exit For
                    End If
                Next
                If viewfrm Is Nothing OrElse viewfrm.IsDisposed Then
                    viewfrm = New frmViewImage
                End If

                viewfrm.DisplayImg = CType(info.GalleryItem.Tag, Image)
                viewfrm.Show()
                viewfrm.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' View rights hide whole tab pages, and add and delete rights enable toolbar items. Edit,
    ''' refresh and template items are not changed here.
    ''' </summary>
    Private Sub ApplySecurity()
        tabpInstructions.PageVisible = Security.HasViewPermission("JobInstruction", 0)
        bbiAddJobInstruction.Enabled = Security.HasAddPermission("JobInstruction", 0)
        bbiDeleteJobInstruction.Enabled = Security.HasDeletePermission("JobInstruction", 0)

        tabpLabour.PageVisible = Security.HasViewPermission("JobLabour", 0)
        bbiAddJobLabour.Enabled = Security.HasAddPermission("JobLabour", 0)
        bbiDeleteJobLabour.Enabled = Security.HasDeletePermission("JobLabour", 0)

        tabpInventory.PageVisible = Security.HasViewPermission("JobInventory", 0)
        bbiAddJobInventory.Enabled = Security.HasAddPermission("JobInventory", 0)
        bbiDeleteJobInventory.Enabled = Security.HasDeletePermission("JobInventory", 0)

        tabpNotesJournal.PageVisible = Security.HasViewPermission("JobNote", 0)
        bbiAddNote.Enabled = Security.HasAddPermission("JobNote", 0)
        bbiDeleteNote.Enabled = Security.HasDeletePermission("JobNote", 0)
    End Sub

    ''' <summary>
    ''' Clears the fields and reloads attachments with source 0, so no job's files stay visible.
    ''' Each call also runs FileAttachment1.InitMe again.
    ''' </summary>
    Public Sub ResetMe()
        mJobId = 0
        imgList_PrestartImages.Gallery.Groups.Clear()
        lblAssignedTo.Text = Nothing
        mDescription.Text = ""
        spJobReading.Text = ""
        txtlEstimatedDuration.EditValue = Nothing
        txtActualDuration.EditValue = Nothing
        txtEstimatedDowntime.EditValue = Nothing
        txtActualDowntime.EditValue = Nothing
        txtCurrentReading.Text = ""

        FileAttachment1.DisableShowHideFromOperator = True
        FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.JOB
        FileAttachment1.InitMe(GlobalApp.AttachmentLocation, GlobalApp.UsUserID, Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
        FileAttachment1.LoadAttachments(0)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke and reads only the first row. The token is checked
    ''' between stages, so a newer load stops the rest of this one.
    ''' </summary>
    Private Sub showData(Job As DataTable, ByVal token As CancellationToken)
        If Job Is Nothing Then Exit Sub
        If token.IsCancellationRequested Then Exit Sub
        If Job.Rows.Count = 0 Then Exit Sub

        Dim dr As DataRow = Job.Rows(0)
        mIDAsset = dr("IDAsset")
        mDescription.Text = dr("Description")

        ' Null duration columns set EditValue to Nothing, so the editors show blank instead of 0.
        If Not DBNull.Value.Equals(dr("EstDuration")) Then txtlEstimatedDuration.EditValue = dr("EstDuration") Else txtlEstimatedDuration.EditValue = Nothing
        If Not DBNull.Value.Equals(dr("ActDuration")) Then txtActualDuration.EditValue = dr("ActDuration") Else txtActualDuration.EditValue = Nothing
        If Not DBNull.Value.Equals(dr("EstDownDuration")) Then txtEstimatedDowntime.EditValue = dr("EstDownDuration") Else txtEstimatedDowntime.EditValue = Nothing
        If Not DBNull.Value.Equals(dr("ActDownDuration")) Then txtActualDowntime.EditValue = dr("ActDownDuration") Else txtActualDowntime.EditValue = Nothing
        lblAssignedTo.Text = dr("AssignedTo")
        ' 1234.5 formats as "1,234.50". For the reading below, 1234.6 formats as "1,235". A DBNull
        ' value formats as an empty string.
        spJobReading.Text = String.Format("{0:#,##0.00}", dr("TimeOfJobReading"))
        txtCurrentReading.Text = String.Format("{0:#,##0}", dr("CurrentReadingValue"))

        If token.IsCancellationRequested Then Exit Sub
        showPrestartImages(token)
        If token.IsCancellationRequested Then Exit Sub
        ' Only the visible tab is loaded here; the other tabs load through SelectedPageChanged
        ' when chosen.
        ensureCurrentTabRefresh(tabcJobDetails.SelectedTabPage, token)

    End Sub
    ''' <summary>
    ''' True while code itself changes tab pages, so the page-change handler skips its refresh.
    ''' </summary>
    Private m_ChangeByCode As Boolean = False
    ''' <summary>
    ''' Dispatches by tab name to the matching child control's InitMe, or to LoadAttachments for
    ''' attachments, always with the current mJobId. The token is Nothing when called from a page
    ''' change, so then only mCanceltoken is checked.
    ''' </summary>
    Private Sub ensureCurrentTabRefresh(tab As DevExpress.XtraTab.XtraTabPage, Optional ByVal token As System.Threading.CancellationToken? = Nothing)
        If tab Is Nothing Then Return
        If token IsNot Nothing AndAlso token.Value.IsCancellationRequested Then Exit Sub
        Try
            Select Case tab.Name
                Case tabpInstructions.Name
                    If mCanceltoken.IsCancellationRequested Then Return
                    ' Off the UI thread, BeginInvoke queues the child load without waiting for it.
                    ' On the UI thread the load runs directly.
                    If InvokeRequired Then
                        BeginInvoke(TryCast(Sub()
                                                ctrJobInstruction1.InitMe(mJobId, False)
                                            End Sub, MethodInvoker))
                    Else
                        ctrJobInstruction1.InitMe(mJobId, False)
                    End If
                Case tabpLabour.Name
                    If mCanceltoken.IsCancellationRequested Then Return
                    If InvokeRequired Then
                        BeginInvoke(TryCast(Sub()
                                                ctrJobLabour1.InitMe(mJobId, False)
                                            End Sub, MethodInvoker))

                    Else
                        ctrJobLabour1.InitMe(mJobId, False)
                    End If

                Case tabpInventory.Name
                    If mCanceltoken.IsCancellationRequested Then Return
                    If InvokeRequired Then
                        BeginInvoke(TryCast(Sub()
                                                ctrJobInventory1.InitMe(mJobId, False)
                                            End Sub, MethodInvoker))

                    Else
                        ctrJobInventory1.InitMe(mJobId, False)
                    End If
                Case tabpNotesJournal.Name
                    If mCanceltoken.IsCancellationRequested Then Return
                    If InvokeRequired Then
                        BeginInvoke(TryCast(Sub()
                                                ctrJobNote1.InitMe(mJobId, False)
                                            End Sub, MethodInvoker))

                    Else
                        ctrJobNote1.InitMe(mJobId, False)
                    End If

                Case tabpAttachments.Name
                    If mCanceltoken.IsCancellationRequested Then Return
                    If InvokeRequired Then
                        BeginInvoke(TryCast(Sub()
                                                FileAttachment1.LoadAttachments(mJobId)
                                            End Sub, MethodInvoker))
                    Else
                        FileAttachment1.LoadAttachments(mJobId)
                    End If

            End Select
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
    Private mIsFirst As Boolean = True
    Private mCanceltoken As CancellationTokenSource
    ''' <summary>
    ''' Async Sub, so callers do not wait and errors are swallowed here. A quick switch from job 5
    ''' to job 7 cancels job 5's source, so its queued callback exits before calling showData.
    ''' </summary>
    Private Async Sub LoadJobDetails()
        Try

            ' The null-conditional covers the first call, when no source exists yet.
            mCanceltoken?.Cancel()
            ' Each load gets its own source, and the local ctoken keeps this load tied to that
            ' source after mCanceltoken is replaced.
            mCanceltoken = New CancellationTokenSource
            Dim ctoken As CancellationToken = mCanceltoken.Token
            If (ctoken.IsCancellationRequested) Then Exit Sub
            Try

                Dim Job = Await getDataAsync(mJobId, "jobdetail", GlobalApp.UsUserID, 0, Nothing)
                Dim callback = Sub()
                                   ' Cancellation is checked again when the callback runs, because
                                   ' a newer load may start between queuing and running.
                                   If (ctoken.IsCancellationRequested) Then Exit Sub
                                   showData(Job, ctoken)
                               End Sub
                If (ctoken.IsCancellationRequested) Then Exit Sub
                ' BeginInvoke queues showData on the UI thread whatever thread the await resumed
                ' on.
                BeginInvoke(callback)

            Catch ex As Exception

            End Try


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar items of the tabs act through the items of the same name on the tab controls.
    ''' </summary>
    Private Sub TabToolbarItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddJobInstruction.ItemClick, bbiEditJobInstruction.ItemClick, bbiDeleteJobInstruction.ItemClick, bbiRefreshJobInstruction.ItemClick, bbiJobInstructionAddTemplate.ItemClick, bbiJobInstructionLoadTemplate.ItemClick, _
            bbiAddJobLabour.ItemClick, bbiEditJobLabour.ItemClick, bbiDeleteJobLabour.ItemClick, bbiRefreshJobLabour.ItemClick, bbiAddJobInventory.ItemClick, bbiEditJobInventory.ItemClick, _
            bbiDeleteJobInventory.ItemClick, bbiRefreshJobInventorys.ItemClick, bbiAddNote.ItemClick, bbiEditNote.ItemClick, bbiDeleteNote.ItemClick, bbiRefreshNotes.ItemClick
        ' Looks in each child tab's BarManager for an item with the clicked item's name. Every
        ' enabled match is clicked, so a name found in more than one manager fires in each.
        For Each manager As DevExpress.XtraBars.BarManager In {ctrJobInstruction1.BarManager1, ctrJobLabour1.BarManager1, ctrJobInventory1.BarManager1, ctrJobNote1.BarManager1}
            Dim item = manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().FirstOrDefault(Function(i) i.Name = e.Item.Name)
            If item IsNot Nothing AndAlso item.Enabled Then item.PerformClick()
        Next
    End Sub

    Private Sub tabcJobDetails_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabcJobDetails.SelectedPageChanged
        ' No job, or a page change made by code, means nothing to load.
        If (mJobId <= 0 OrElse m_ChangeByCode) Then Return
        ensureCurrentTabRefresh(tabcJobDetails.SelectedTabPage)
    End Sub
End Class
