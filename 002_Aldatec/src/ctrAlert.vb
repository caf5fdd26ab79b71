' Shows maintenance alerts in a grouped grid and lets the user refresh it, expand or collapse
' groups, turn an alert into a job, or remove an alert with a note. Loading runs through
' getNewData, which fetches the alert table into m_data and hands binding to
' CallDataBindToDataGrid, queuing it through BeginInvoke when called off the UI thread. The
' focused row handle is saved before binding and restored after it. The create and remove actions
' act on the focused row, drop it from m_data, and raise refreshJob so a listener can reload its
' jobs.
Imports Aldatec.Library.Errors
Imports System.Threading
Imports Aldatec.Library


Public Class ctrAlert

    Public Delegate Sub refreshJobEventHandler()
    Public Event refreshJob As refreshJobEventHandler
    ''' <summary>
    ''' Groups are expanded only on the first bind, so later reloads keep whatever expand or
    ''' collapse state the user chose.
    ''' </summary>
    Private mIsFirst As Boolean = True


#Region "Notify Me"

    Private m_GetDataThread As ThreadStart = AddressOf Me.getNewData
    Private m_invoker As System.Windows.Forms.MethodInvoker = New System.Windows.Forms.MethodInvoker(AddressOf Me.CallDataBindToDataGrid)
    Private m_data As DataTable = Nothing
    ''' <summary>
    ''' Guards against overlapping loads: a call made while a load is running returns at once, and
    ''' the flag is reset in Finally.
    ''' </summary>
    Private m_isInprogress As Boolean = False
    ''' <summary>
    ''' A value of -1 means no row was focused; a captured handle is restored after the new table is
    ''' bound.
    ''' </summary>
    Private m_CurrentSelectedAlertRow As Integer = -1

#End Region

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "notity me region"


    Public Sub InitMe()
        getNewData()
    End Sub

    Private Sub getNewData()
        Try
            If m_isInprogress Then Return

            m_isInprogress = True

            'Store rowHanlde will call datasource event
            m_CurrentSelectedAlertRow = vwAlert.FocusedRowHandle

            ' The table kept here is shared with the bind step and with both row-removal handlers.
            m_data = PMScheduleAlert.GetAlertList() 'Business function
            'point to current form in progress values
            If gridAlert.InvokeRequired Then
                ' BeginInvoke only queues the bind and returns, so the Finally below clears
                ' m_isInprogress before the grid is actually rebound.
                gridAlert.BeginInvoke(m_invoker)
            Else
                ' Already on the UI thread, the bind runs at once; it needs no window handle, so it
                ' also works before the main window is first shown.
                m_invoker()
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error loading alerts.", "Loading alert list was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            m_isInprogress = False

        End Try

    End Sub

    Private Sub CallDataBindToDataGrid()
        Try
            'Bind data from datatable in another thread

            vwAlert.BeginDataUpdate()
            ' BeginDataUpdate holds back view updates until EndDataUpdate, which sits in Finally
            ' so the pair always closes even if binding throws.
            gridAlert.DataSource = m_data

            ' The saved handle is restored only if it still exists: a handle of 5 is kept when
            ' RowCount is 6 or more and skipped when it is 5 or less.
            If m_CurrentSelectedAlertRow >= 0 AndAlso vwAlert.RowCount - 1 >= m_CurrentSelectedAlertRow Then
                vwAlert.FocusedRowHandle = m_CurrentSelectedAlertRow
                vwAlert.MakeRowVisible(m_CurrentSelectedAlertRow)
            End If

        Catch ex As Exception

        Finally
            vwAlert.EndDataUpdate()
            'expand the table                
            If mIsFirst Then
                vwAlert.ExpandAllGroups()
                mIsFirst = False
            End If
        End Try
    End Sub

#End Region


    Private Sub viewAlert_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vwAlert.MouseDown
        Try

            ' Only a right click on a data cell opens the menu; group rows have negative handles
            ' and get no menu.
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
                hitInfo = vwAlert.CalcHitInfo(New Point(e.X, e.Y))
                If hitInfo.InRowCell = True Then
                    If hitInfo.RowHandle >= 0 Then
                        vwAlert.SelectRow(hitInfo.RowHandle)
                        ' Each menu item is enabled only when the user holds the matching
                        ' permission tag.
                        If Not NewSecurity.Security.GetPermissionUsingTag("MaintenanceAlert#Delete", Nothing, Nothing) Then
                            cmdRemoveJob.Enabled = False
                        Else
                            cmdRemoveJob.Enabled = True
                        End If
                        If Not NewSecurity.Security.GetPermissionUsingTag("Job#Add", Nothing, Nothing) Then
                            cmdCreateJob.Enabled = False
                        Else
                            cmdCreateJob.Enabled = True
                        End If
                        ' MousePosition is in screen coordinates, which the popup expects.
                        PopupMenuAlert.ShowPopup(MousePosition)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub viewAlert_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles vwAlert.RowCellStyle
        Try

            Dim rowView As DataRowView = vwAlert.GetRow(e.RowHandle)
            If (Not rowView Is Nothing) Then
                ' DBNull is checked first because CBool would throw on it.
                If (Not System.DBNull.Value.Equals(rowView("isOverDue")) AndAlso CBool(rowView("isOverDue"))) Then
                    e.Appearance.BackColor = Color.OrangeRed
                    e.Appearance.ForeColor = Color.Yellow
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbiCreateJobFromAlert_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdCreateJob.ItemClick
        Try
            Dim row As DataRow = vwAlert.GetDataRow(vwAlert.FocusedRowHandle)
            ' When no data row is focused, GetDataRow returns Nothing and nothing happens.
            If row Is Nothing Then
                Return
            End If

            Using fm As New frmCreateJobFromAlert
            If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The alert id comes from the row, and the start and finish dates and times come
                ' from the dialog.
                Job.createJobFromAlert(CLng(row("PMAlertId")), fm.DTSDate, fm.DTSTime, fm.DTFDate, fm.DTFTime)
                ' The row is removed locally instead of reloading the whole list.
                m_data.Rows.Remove(row)

                RaiseEvent refreshJob()
            End If
            End Using


        Catch ex As Exception
            Errors.LogError.Write("System error creating job.", "Creating job operation was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub bbiRemoveAlert_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRemoveJob.ItemClick
        Dim row As DataRow = vwAlert.GetDataRow(vwAlert.FocusedRowHandle)
        If row Is Nothing Then
            Return
        End If

        Try
            ' The alert is loaded before the note dialog opens, so a failed load shows the error
            ' without asking for a note.
            Dim alertObj As PMAlert = PMAlert.GetObject(CLng(row("PMAlertId")))
            Using obj As New frmEnterLongNote(500, "Remove Maintenance Reason", "")
            If obj.ShowDialog() = Windows.Forms.DialogResult.OK Then
                alertObj.RemovedBy = GlobalApp.UsUserID
                alertObj.RemovedDate = Now
                alertObj.RemovedNote = obj.getNote()
                alertObj.isRemoved = True
                ' The row is removed from the grid only after the save succeeds, so a failed save
                ' leaves it in place.
                PMAlert.save(alertObj, GlobalApp.UsUserID)
                m_data.Rows.Remove(row)
                RaiseEvent refreshJob()
            End If
            End Using

        Catch ex As Exception
            Errors.LogError.Write("System error removing job.", "Removing job operation was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        ' A refresh clicked while a load is still running is ignored by the guard in getNewData.
        getNewData()
    End Sub

    Private Sub cmdExpand_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdExpand.ItemClick
        vwAlert.ExpandAllGroups()
    End Sub

    Private Sub cmdCollapse_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdCollapse.ItemClick
        vwAlert.CollapseAllGroups()
    End Sub


End Class
