' Handles drag-and-drop, cell drawing, row styling, tooltips and find-text filtering for the main
' form's booking and job grids, and turns selected jobs into worksheet PDFs that are opened or
' emailed. A drag starts in BookingGridView_MouseMove from the stored press hit info and ends in
' BookingGridControl_DragDrop, which passes a dropped tree node and the target row to
' AddChangeBookingOperatorOrMachine. PrintWorksheet and EmailWorksheet both build one PDF per job,
' either from the worksheet template or from the rptWorksheet report. EmailWorksheet shares the
' m_sendMessages dialog with SendMessageComplete_EmailSupplierWorkSheet, which refreshes the grid
' and unsubscribes itself once sending completes. BookingGridView_CustomRowFilter hands non-empty
' find text to applyFilterText, which replaces the grid's own find logic.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports Aldatec.Library
Imports System.Drawing.Printing
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab.ViewInfo
Imports System.Linq
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTab

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "New Booking Grid Events"
    ''' <summary>
    ''' Handles a drop on a booking grid. A tree node dropped onto a data row is routed, with the
    ''' grid and that row, to AddChangeBookingOperatorOrMachine. Drops that miss a row are ignored.
    ''' </summary>
    Private Sub BookingGridControl_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            Dim gridControl As GridControl = TryCast(sender, GridControl)

            If Not gridControl Is Nothing Then
                Dim dragBookings As List(Of DataRow) = TryCast(e.Data.GetData(GetType(List(Of DataRow))), List(Of DataRow))
                If Not dragBookings Is Nothing AndAlso dragBookings.Count > 0 Then
                Else
                    If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                        Dim selectedNode As TreeNode = DirectCast(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                        If Not selectedNode Is Nothing Then
                            Dim dropView As GridView = TryCast(gridControl.MainView, GridView)

                            If Not dropView Is Nothing Then
                                ' DragEventArgs gives screen coordinates, so they are converted to
                                ' grid client coordinates before the hit test.
                                Dim dropHitInfo As GridHitInfo = dropView.CalcHitInfo(gridControl.PointToClient(New Point(e.X, e.Y)))

                                If Not dropHitInfo Is Nothing Then
                                    ' GetDataRow yields Nothing for handles that are not data
                                    ' rows, such as group rows or empty space, so such drops do
                                    ' nothing.
                                    Dim bookingRow As DataRow = dropView.GetDataRow(dropHitInfo.RowHandle)

                                    If Not bookingRow Is Nothing Then
                                        AddChangeBookingOperatorOrMachine(selectedNode, gridControl, bookingRow)
                                    End If
                                End If
                            End If
                        End If

                        Return
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are logged rather than raised, because an exception escaping a drag-drop
            ' handler would reach the OLE drag loop.
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts the two payload types that DragDrop understands, a DataRow list or a tree node, and
    ''' shows Move for them. Anything else gets None, so no drop event follows.
    ''' </summary>
    Private Sub BookingGridControl_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            If e.Data.GetDataPresent(GetType(List(Of DataRow))) OrElse e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = System.Windows.Forms.DragDropEffects.None
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a drag once the left button, held since the stored press, has moved outside the
    ''' system drag rectangle centred on the press point.
    ''' </summary>
    Private Sub BookingGridView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim gridView As GridView = TryCast(sender, GridView)

            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Not m_downHitInfo Is Nothing Then

                    Dim dragSize As Size = SystemInformation.DragSize

                    ' For example, a 4x4 drag size and a press at (100,50) give a rectangle from
                    ' (98,48) to (102,52). Any movement inside it is treated as a click, not a
                    ' drag.
                    Dim dragRect As New Rectangle(New Point(m_downHitInfo.HitPoint.X - dragSize.Width / 2, m_downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)
                    Dim mousePoint As New Point(e.X, e.Y)
                    If Not dragRect.Contains(mousePoint) Then
                        ' DoDragDrop blocks until the drop finishes or is cancelled.
                        gridView.GridControl.DoDragDrop(GetDragData(gridView), System.Windows.Forms.DragDropEffects.All)
                        ' The press info is cleared so that one press cannot start a second drag.
                        ' Marking the mouse event handled keeps the grid from also treating the
                        ' movement as a selection.
                        m_downHitInfo = Nothing
                        DXMouseEventArgs.GetMouseArgs(e).Handled = True
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' While something is dragged over the jobs tab control, hovering on a tab header switches to
    ''' that page. The user can then drop onto a grid on a tab that was not visible.
    ''' </summary>
    Private Sub tabcJobs_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabcJobs.DragOver
        Try
            Dim hitTest As XtraTabHitInfo
            e.Effect = DragDropEffects.Copy
            hitTest = tabcJobs.CalcHitInfo(tabcJobs.PointToClient(New Point(e.X, e.Y)))
            If Not IsNothing(hitTest.Page) Then
                tabcJobs.SelectedTabPage = hitTest.Page
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the Email icon, centred, in the worksheet icon column of rows whose
    ''' isSupplierWorksheet flag is true. Other cells, and rows with the flag false or DBNull, keep
    ''' the default drawing.
    ''' </summary>
    Private Sub JobGridView_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Dim view As GridView = sender
        Dim row As DataRow = view.GetDataRow(e.RowHandle)

        If row Is Nothing Then
            Return
        End If

        If e.Column.Name = "colIConWorkSheet" Then
            If (Not DBNull.Value.Equals(row("isSupplierWorksheet")) AndAlso CBool(row("isSupplierWorksheet"))) Then
                Dim img As System.Drawing.Image = Me.icJobGridStatus.Images("Email")
                ' The icon is centred in both directions. For example, a cell at X=10 with width
                ' 40 and a 16-pixel icon puts the icon at X=10+20-8=22.
                Dim point As System.Drawing.Point = New System.Drawing.Point(e.Bounds.Location.X + e.Bounds.Width / 2 - img.Width / 2, e.Bounds.Location.Y + e.Bounds.Height / 2 - img.Height / 2)
                e.Cache.DrawImage(img, point)
                ' Handled suppresses the grid's default drawing of this cell, so only the icon
                ' appears.
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows priority-2 jobs in bold on a light coral background. Non-data rows (negative handles),
    ''' unparsable priorities, values of 0 or less and all other priorities keep the default style.
    ''' </summary>
    Private Sub JobGridView_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        Try
            If e.RowHandle < 0 Then
                Return
            End If

            Dim intPriority As Integer = 0
            Dim StrJobDetail As String = String.Empty

            Dim view As GridView = TryCast(sender, GridView)
            If view Is Nothing Then
                Return
            End If

            If Integer.TryParse(view.GetRowCellValue(e.RowHandle, view.Columns("JobPriorityID")), intPriority) Then
                If intPriority <= 0 Then
                    Return
                End If

                If intPriority = 2 Then
                    ' The new font copies the current name and size, so only the weight changes.
                    e.Appearance.Font = New Font(e.Appearance.Font.Name, e.Appearance.Font.Size, FontStyle.Bold)
                    e.Appearance.BackColor = Color.LightCoral
                End If
            End If

        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    Private Sub JobGridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        EditJobDetails(sender)
    End Sub

    ''' <summary>
    ''' Each change of focused row re-evaluates the job details panel through TestCurrentJob.
    ''' </summary>
    Private Sub JobGridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Try
            Dim gridView As GridView = TryCast(sender, GridView)

            TestCurrentJob(gridView)
        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no focused data row, such as an empty grid or a focused group row, the details panel is
    ''' reset and its tabs disabled. Otherwise the tabs are enabled and showDetail loads the focused
    ''' job.
    ''' </summary>
    Private Sub TestCurrentJob(ByVal gridView As GridView)
        Dim selectedRow As DataRow = gridView.GetDataRow(gridView.FocusedRowHandle)

        If selectedRow Is Nothing OrElse Not gridView.IsDataRow(gridView.FocusedRowHandle) Then
            UicJobDetails1.ResetMe()
            UicJobDetails1.TabEnable = False
        Else

            UicJobDetails1.TabEnable = True
            showDetail(gridView, False)
        End If
    End Sub

    ''' <summary>
    ''' Collects the distinct JobId values of the selected rows, builds their worksheets through
    ''' GenerateWorksheet and opens a returned file with the default program.
    ''' </summary>
    Private Sub PrintWorksheet(ByVal view As GridView, Optional showWF As Library.Utils.showWFDelegate = Nothing, Optional closeWF As Library.Utils.closeWFDelegate = Nothing)

        Try

            If view Is Nothing OrElse view.SelectedRowsCount = 0 Then
                Return
            End If

            Dim rows() As Integer = view.GetSelectedRows
            Dim jobIDList As New List(Of Integer)

            ' Several selected rows can share one job, so ids are de-duplicated before generation.
            ' A row that fails to read is skipped silently, so the other jobs still print.
            For Each i As Integer In rows
                Try
                    Dim row As DataRow = view.GetDataRow(i)
                    If row Is Nothing Then Continue For
                    If Not jobIDList.Contains(row("JobId")) Then
                        jobIDList.Add(row("JobId"))
                    End If
                Catch ex As Exception

                End Try
            Next

            Dim file As String = GenerateWorksheet(jobIDList, showWF, closeWF)

            ' GenerateWorksheet opens a single worksheet itself and returns an empty string. This
            ' open step therefore fires only for a merged file.
            If file.Length > 0 AndAlso IO.File.Exists(file) Then
                Library.Utils.OpenWithDefaultProgram(file)
            End If

        Catch ex As Exception
            If (Not closeWF Is Nothing) Then
                closeWF()
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block closes the wait form on every path, including success and an early
            ' return.
            If (Not closeWF Is Nothing) Then
                closeWF()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds one worksheet PDF per job id. It uses the configured worksheet template when one
    ''' exists, otherwise the rptWorksheet report fed by JobExtended.rptWorkSheet, which is exported
    ''' into the temp folder. A failing job shows its error and the loop carries on with the next
    ''' id. One resulting file is opened directly and String.Empty is returned, while two or more
    ''' are appended into a new uniquely named PDF whose path is returned if it exists. An empty id
    ''' list or any other outcome returns String.Empty.
    ''' </summary>
    Private Function GenerateWorksheet(ByVal JobIds As List(Of Integer), Optional showWF As Library.Utils.showWFDelegate = Nothing, Optional closeWF As Library.Utils.closeWFDelegate = Nothing) As String
        Try
            If JobIds.Count = 0 Then Return String.Empty

            Dim lstFile As New List(Of String)

            Dim tmpFolder As String = Library.Utils.getTMPFolder()

            For Each jobid As Integer In JobIds
                Try

                    ' The wait form caption is updated for each job so that progress is visible
                    ' across long batches.
                    If Not showWF Is Nothing Then showWF(String.Format("Process Job #{0}", jobid))

                    Dim file As String = ""
                    If DAL.ProcessTemplateUtils.ishasWorksheetTemplate() Then
                        file = DAL.ProcessTemplateFunctions.processWorksheetTemplate(jobid, False, "", False, True)
                        ' The template processor reports failure through an "ERROR:" prefix rather
                        ' than an exception. The prefix is stripped for display and the job adds
                        ' no file.
                        If file.StartsWith("ERROR:") Then
                            ' The wait form is closed before the message box so that it cannot
                            ' cover the error.
                            If Not closeWF Is Nothing Then closeWF()
                            DevExpress.XtraEditors.XtraMessageBox.Show(file.Replace("ERROR:", ""), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf file.Length > 0 Then
                            lstFile.Add(file)
                        End If
                    Else


                        Dim fileName As String = String.Format("Worksheet {0}.pdf", jobid)
                        ' The report is exported to the name returned here, not to the plain
                        ' "Worksheet {id}.pdf" name.
                        fileName = Library.Utils.EnsureFileNameDoesNotExist(tmpFolder, fileName, True)

                        Dim ds As DataSet = Library.JobExtended.rptWorkSheet(jobid)

                        Using report As Reporting.rptWorksheet = New Reporting.rptWorksheet(jobid.ToString)
                            report.DataSource = ds
                            report.ExportToPdf(fileName)
                            lstFile.Add(fileName)
                        End Using

                    End If

                Catch ex As Exception
                    If Not closeWF Is Nothing Then closeWF()
                    DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try


            Next

            If lstFile.Count > 0 Then
                If lstFile.Count = 1 Then
                    Library.Utils.OpenWithDefaultProgram(lstFile(0))
                Else
                    ' Merged output uses a generated unique name, so merges of the same jobs do
                    ' not share a file name.
                    Dim pdfFile As String = $"{Library.Utils.generateUniqueFileName()}.pdf"
                    pdfFile = Library.Utils.EnsureFileNameDoesNotExist(tmpFolder, pdfFile, True)
                    ' The merge creates an empty document at the target path and appends each
                    ' per-job PDF in the order the ids were given.
                    Using processor As New DevExpress.Pdf.PdfDocumentProcessor()
                        processor.CreateEmptyDocument(pdfFile)
                        For Each pdf As String In lstFile
                            processor.AppendDocument(pdf)
                        Next
                    End Using
                    ' The merged path is returned only when the file is present after the
                    ' processor has been disposed. Otherwise execution falls through to the empty
                    ' result.
                    If IO.File.Exists(pdfFile) Then
                        Return pdfFile
                    End If
                End If
            End If

        Catch ex As Exception
            If Not closeWF Is Nothing Then closeWF()

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not closeWF Is Nothing Then closeWF()

        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Runs when the shared send dialog reports completion. It refreshes the grid that started the
    ''' email so that changed worksheet state, such as the email icon, shows.
    ''' </summary>
    Private Sub SendMessageComplete_EmailSupplierWorkSheet()

        Try

            If Not m_sendMessages Is Nothing Then
                If Not m_sendMessages.GridRowHandles Is Nothing AndAlso Not m_sendMessages.CurrentWorkingGridView Is Nothing Then

                    With m_sendMessages.CurrentWorkingGridView
                        Dim gc As GridControl = .GridControl
                        ' Completion may be raised off the UI thread, so the refresh is marshalled
                        ' through BeginInvoke when the grid requires it.
                        If gc.InvokeRequired Then
                            gc.BeginInvoke(New MethodInvoker(Sub()
                                                                 .RefreshData()
                                                             End Sub))
                        Else
                            .RefreshData()
                        End If
                    End With

                End If
            End If

        Catch ex As Exception
        Finally
            ' The handler removes itself in Finally. Because EmailWorksheet adds it on every send,
            ' leaving it attached would stack duplicate refreshes on a reused dialog.
            If Not m_sendMessages Is Nothing Then
                RemoveHandler m_sendMessages.SendCompleted, AddressOf SendMessageComplete_EmailSupplierWorkSheet
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Builds one email addressed to the supplier of the focused row. Its subject and body come
    ''' from the supplier worksheet template, with booking tags translated for that job. A worksheet
    ''' for every selected row is attached to the first created message. The message is shown in a
    ''' modal email form, and the shared send dialog is disposed afterwards.
    ''' </summary>
    Private Sub EmailWorksheet(ByVal view As GridView, Optional showWF As Library.Utils.showWFDelegate = Nothing, Optional closeWF As Library.Utils.closeWFDelegate = Nothing)
        Dim row As DataRow = Nothing
        Dim bookingID As Long
        Dim supplierID As Long
        Dim mechanicID As Long
        Dim msgBody As String = ""
        Dim subject As String = ""
        Dim dtWsheetTemp As DataTable
        Dim strSupplierEmail As String

        Try

            If view Is Nothing OrElse view.SelectedRowsCount = 0 Then
                Return
            End If

            row = view.GetDataRow(view.FocusedRowHandle)
            If row Is Nothing Then Return

            bookingID = row("JobId")

            If Not showWF Is Nothing Then showWF("Process Job #" & bookingID.ToString())

            ' The send dialog is recreated after a previous email disposed it, and its leftover
            ' messages are cleared so that nothing from an earlier email is resent.
            If Me.m_sendMessages Is Nothing OrElse Me.m_sendMessages.IsDisposed Then
                Me.m_sendMessages = New Library.SendMessageDialog()
            End If
            If Not Me.m_sendMessages.Messages Is Nothing Then Me.m_sendMessages.Messages.Clear()
            'if there is a mechanic then get it
            supplierID = 0
            ' A DBNull supplier or lead mechanic leaves the id at 0. A supplier id of 0 also
            ' leaves the recipient address empty, because no supplier lookup is made.
            If Not DBNull.Value.Equals(row("SupplierId")) Then supplierID = row("SupplierId")
            mechanicID = 0
            If Not DBNull.Value.Equals(row("LeadMechanicId")) Then mechanicID = row("LeadMechanicId")

            'set attachment and store default email template here
            msgBody = ""
            subject = ""
            ' A missing template row or DBNull subject and content fields leave an empty subject
            ' and body, which are still tag-translated and sent to the form.
            dtWsheetTemp = DAL.ProcessTemplateUtils.getWorksheetTemplateContent()
            If dtWsheetTemp.Rows.Count > 0 Then
                If Not DBNull.Value.Equals(dtWsheetTemp.Rows(0)("SupplierWorksheetEmailSubject")) Then
                    subject = dtWsheetTemp.Rows(0)("SupplierWorksheetEmailSubject").ToString
                End If
                If Not DBNull.Value.Equals(dtWsheetTemp.Rows(0)("SupplierWorksheetEmailContent")) Then
                    msgBody = dtWsheetTemp.Rows(0)("SupplierWorksheetEmailContent").ToString
                End If
            End If
            strSupplierEmail = ""
            'get the supplier contact
            If supplierID > 0 Then
                Dim supplier As DAL.Supplier = DAL.Supplier.SelectSupplier(supplierID)
                If Not supplier Is Nothing Then
                    strSupplierEmail = supplier.Email
                End If
            End If
            ' Subject and body are each wrapped in a BookingMessage so that Translate can replace
            ' booking tags using the focused job's data.
            Dim bsBody As New DAL.BookingMessage(msgBody, 0)
            Dim bsSubject As New DAL.BookingMessage(subject, 0)
            DAL.BookingTagsTranslation.Translate(bookingID, bsBody, Nothing, False)
            msgBody = bsBody.Message
            DAL.BookingTagsTranslation.Translate(bookingID, bsSubject, Nothing, False)
            subject = bsSubject.Message
            'create an email for the selected row
            Dim list As List(Of Library.MyMessage) = MyMessage.CreateMessage(bookingID, 0, strSupplierEmail, msgBody, SMSUtils.MessageTypeExt.WorksheetEmail, True, subject, False, "")

            ' Each created message is stamped with the supplier and mechanic ids, so the send
            ' carries the booking's supplier and lead mechanic.
            For Each msg As MyMessage In list
                msg.SupplierID = supplierID
                msg.LabourerId = mechanicID
            Next

            'loop through selected rows and create attachments
            Dim rows() As Integer = view.GetSelectedRows
            Dim tmpFolder As String = Library.Utils.getTMPFolder()

            ' The loop reassigns bookingID per selected row. The recipient and text stay those of
            ' the focused row, and only the attachments vary.
            For Each i As Integer In rows
                Try
                    row = view.GetDataRow(i)
                    If row Is Nothing Then Continue For

                    bookingID = row("JobId")

                    If Not showWF Is Nothing Then showWF("Process Job #" & bookingID.ToString())
                    Dim file As String = ""
                    If DAL.ProcessTemplateUtils.ishasWorksheetTemplate() Then
                        file = DAL.ProcessTemplateFunctions.processWorksheetTemplate(bookingID, False, "", False, True)
                        If file.StartsWith("ERROR:") Then
                            If Not closeWF Is Nothing Then closeWF()
                            DevExpress.XtraEditors.XtraMessageBox.Show(file.Replace("ERROR:", ""), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf file.Length > 0 Then
                            ' The attachment list is created on first use, because a new message
                            ' may have none.
                            If list(0).Attachments Is Nothing Then list(0).Attachments = New List(Of String)
                            list(0).Attachments.Add(file)
                        End If
                    Else


                        Dim fileName As String = String.Format("Worksheet {0}.pdf", bookingID)
                        fileName = Library.Utils.EnsureFileNameDoesNotExist(tmpFolder, fileName, True)

                        Dim ds As DataSet = Library.JobExtended.rptWorkSheet(bookingID)

                        Using report As Reporting.rptWorksheet = New Reporting.rptWorksheet(bookingID.ToString)
                            report.DataSource = ds
                            report.ExportToPdf(fileName)
                            If list(0).Attachments Is Nothing Then list(0).Attachments = New List(Of String)
                            list(0).Attachments.Add(fileName)
                        End Using

                    End If


                Catch ex As Exception
                    If Not closeWF Is Nothing Then closeWF()
                    DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try


            Next

            Me.m_sendMessages.AddMessage(list)

            Dim cancelClick As Boolean = False

            ' The email form is shown only when the dialog holds messages. The wait form is closed
            ' first so that it does not sit over the modal form.
            If (Me.m_sendMessages.MessageCount > 0) Then

                If Not closeWF Is Nothing Then closeWF()

                Me.m_sendMessages.CurrentWorkingGridView = view
                ' Only the focused row's handle is recorded, and RefreshBookingByID lets the
                ' dialog refresh that job after sending.
                Me.m_sendMessages.GridRowHandles = New Integer() {view.FocusedRowHandle}
                Me.m_sendMessages.RefreshBookingByID = AddressOf Me.RefreshJobById
                AddHandler Me.m_sendMessages.SendCompleted, AddressOf Me.SendMessageComplete_EmailSupplierWorkSheet
                Using frm As New Library.frmEmail(Me.m_sendMessages.Messages, SMSUtils.EmailAttachmentSources.None, GlobalApp.Settings.AttachmentLocation, 900, False)
                    frm.Text = "Email Worksheet"
                    frm.ShowDialog()
                End Using
                ' After the modal form closes, the dialog is disposed and the field cleared, so
                ' the next call builds a fresh one.
                Me.m_sendMessages.Dispose()
                Me.m_sendMessages = Nothing
            Else
                If Not Me.m_sendMessages.Messages Is Nothing Then Me.m_sendMessages.Messages.Clear()
            End If

        Catch ex As Exception
            If (Not closeWF Is Nothing) Then
                closeWF()
            End If
            Library.Errors.LogError.Write("System error loading jobs.", "Jobs were not loaded due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Button1)
        Finally
            ' The cursor is restored on every exit path, including errors and early returns.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Supplies tooltips for the booking grid's warning icon column. Cells in any other column get
    ''' no tooltip, and an Info already set by another handler is left alone.
    ''' </summary>
    Private Sub BookingGridToolTipController_GetActiveObjectInfo(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles BookingGridToolTipController.GetActiveObjectInfo

        Try
            If e.Info IsNot Nothing Then
                Return
            End If
            Dim gridControl As GridControl = DirectCast(e.SelectedControl, GridControl)

            If (gridControl Is Nothing) Then
                Return
            End If

            Dim gridView As GridView = DirectCast(gridControl.MainView, GridView)
            If (gridView Is Nothing) Then
                Return
            End If

            Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(e.ControlMousePosition)

            If (hitInfo.InRowCell) Then
                If (hitInfo.Column.Name <> "colIconWarning") Then
                    e.Info = Nothing
                Else
                    ' The tooltip object is cached per cell and rebuilt only when the mouse enters
                    ' a different row or column. While the pointer stays in one cell, the same
                    ' object is returned.
                    If m_lastBookingRowHandle <> hitInfo.RowHandle OrElse m_lastBookingColumn IsNot hitInfo.Column Then
                        m_lastBookingRowHandle = hitInfo.RowHandle
                        m_lastBookingColumn = hitInfo.Column
                        Dim warningCode As String = gridView.GetRowCellValue(m_lastBookingRowHandle, m_lastBookingColumn).ToString()

                        ' Only warning code "2" has a description. Any other code produces empty
                        ' tooltip text.
                        If (warningCode.Equals("2")) Then
                            warningCode = "Job scheduled or requested but not started."
                        Else
                            warningCode = String.Empty
                        End If

                        m_lastInfoToolTip = New ToolTipControlInfo(New GridToolTipInfo(gridView, New CellToolTipInfo(m_lastBookingRowHandle, m_lastBookingColumn, "cell")), warningCode)
                    End If
                    e.Info = m_lastInfoToolTip
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Custom filtering applies only while find-panel text is present, the event is not already
    ''' handled and the view has a data source. Otherwise the grid's built-in filtering decides
    ''' visibility.
    ''' </summary>
    Private Sub BookingGridView_CustomRowFilter(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs)
        Try

            'This event can be used for row filtreng purposes.
            Dim view As GridView = sender

            If e.Handled OrElse String.IsNullOrEmpty(view.FindFilterText) Then
                Return
            End If

            If view.DataSource Is Nothing Then
                Return
            End If

            applyFilterText(sender, e)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shows a row when any visible grid column bound to a DataTable column matches the find text,
    ''' ignoring case. The match uses Contains or StartsWith according to the GridFindMethod
    ''' setting. Data sources that are neither a BindingSource nor a DataView leave the event
    ''' unhandled.
    ''' </summary>
    Private Sub applyFilterText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs)
        Const SHOW_ROW As Boolean = True
        Const HIDE_ROW As Boolean = False
        Dim visible As Boolean = HIDE_ROW
        Dim filterTextFoundInColumn As Boolean = True
        Dim view As GridView = sender
        Dim dv As DataView = Nothing

        If TypeOf view.DataSource Is BindingSource Then
            ' With a BindingSource, the underlying list is used as the DataView, so
            ' e.ListSourceRow indexes the same rows the grid is bound to.
            dv = DirectCast(view.DataSource, BindingSource).List
        ElseIf TypeOf view.DataSource Is DataView Then
            dv = view.DataSource
        End If

        If Not dv Is Nothing Then
            Dim check As String = ""
            Dim found As Boolean = False

            For Each column As GridColumn In view.Columns
                check = ""
                ' Hidden columns and unbound columns with no matching table column are never
                ' searched.
                If column.Visible AndAlso Not dv.Table Is Nothing AndAlso dv.Table.Columns.Contains(column.FieldName) Then
                    ' Nothing and DBNull cells become an empty string, which never matches
                    ' non-empty find text.
                    If Not dv(e.ListSourceRow)(column.FieldName) Is Nothing AndAlso Not DBNull.Value.Equals(dv(e.ListSourceRow)(column.FieldName)) Then
                        check = dv(e.ListSourceRow)(column.FieldName).ToString().ToLower()
                    End If

                    If GlobalApp.Settings.GridFindMethod = Library.Settings.GridFindOptions.Contains Then
                        If Not check.Contains(view.FindFilterText.ToLower()) Then
                            ' ORing across columns means one matching column is enough to show the
                            ' row. For example, with find text "smi" in StartsWith mode, cells
                            ' "John Smith" and "smith & co" show the row through the second cell,
                            ' and in Contains mode both cells match.
                            found = found Or HIDE_ROW
                        Else
                            found = found Or SHOW_ROW
                        End If
                    Else
                        If Not check.StartsWith(view.FindFilterText.ToLower()) Then
                            found = found Or HIDE_ROW
                        Else
                            found = found Or SHOW_ROW
                        End If
                    End If

                End If
            Next

            e.Visible = found
            ' Setting Handled makes the grid use e.Visible instead of its own find logic for this
            ' row.
            e.Handled = True

        End If
    End Sub


End Class
