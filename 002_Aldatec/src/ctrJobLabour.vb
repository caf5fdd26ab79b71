Imports Aldatec.Library
Imports DevExpress.XtraEditors

''' <summary>
''' The labour of one job (Labour tab of frmJob and ctrJobDetail), added and edited through
''' AddEditJobLabourForm.
''' </summary>
Public Class ctrJobLabour

    ''' <summary>
    ''' Labour rows are fetched and new labour is created for this job; 0 or less keeps Add and
    ''' Delete disabled.
    ''' </summary>
    Private mJobId As Integer
    Private mReadOnly As Boolean

    ''' <summary>
    ''' Add and Delete are enabled only for a writable control, a saved job and the user's JobLabour
    ''' permission. Edit stays available and is made view-only when read-only.
    ''' </summary>
    Public Sub InitMe(ByVal jobId As Integer, ByVal [readOnly] As Boolean)
        mJobId = jobId
        mReadOnly = [readOnly]
        bbiAddJobLabour.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasAddPermission("JobLabour", 0)
        bbiDeleteJobLabour.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasDeletePermission("JobLabour", 0)
        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        gridMain.DataSource = JobLabour.SelectAllDetails_ByJobID(mJobId)
    End Sub

    Private Sub bbiAddJobLabour_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddJobLabour.ItemClick
        ' Unlike the inventory and note forms, this form's constructor takes no operation flag;
        ' the one-argument form adds and the two-argument form edits.
        Using frm As New AddEditJobLabourForm(mJobId)
            ' The job's scheduled start and finish are the labour's default due times.
            Dim job As Job = Job.GetObject(mJobId)
            ' When the job cannot be loaded, the form keeps its own default due times.
            If job IsNot Nothing Then
                frm.DateDueStartValue = job.DTSDate
                ' The start date is always copied, but each optional time and finish value is
                ' copied only when the job has one. A job with a start date but no finish leaves
                ' the form's finish fields at their defaults.
                If job.DTSTime.HasValue Then frm.TimeDueStartTimeValue = job.DTSTime.Value
                If job.DTFDate.HasValue Then frm.DateDueFinishValue = job.DTFDate.Value
                If job.DTFTime.HasValue Then frm.TimeDueFinishTimeValue = job.DTFTime.Value
            End If
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiEditJobLabour_ItemClick(sender As Object, e As EventArgs) Handles bbiEditJobLabour.ItemClick, vwMain.DoubleClick
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        ' No focused row means nothing to edit, so the double-click on an empty grid is ignored.
        If row Is Nothing Then Return
        Using frm As New AddEditJobLabourForm(mJobId, CInt(row("JobLabourID")))
            If mReadOnly Then frm.SetViewOnly()
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiDeleteJobLabour_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteJobLabour.ItemClick
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        If row Is Nothing Then Return
        ' The delete and reload happen only after the user answers Yes.
        If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            JobLabour.delete(CLng(row("JobLabourID")))
            RefreshMe()
        End If
    End Sub

    Private Sub bbiRefreshJobLabour_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshJobLabour.ItemClick
        RefreshMe()
    End Sub

End Class
