Imports Aldatec.Library
Imports DevExpress.XtraEditors

''' <summary>
''' The notes (journal) of one job (Notes tab of frmJob and ctrJobDetail), added and edited through
''' AddEditJobNote.
''' </summary>
Public Class ctrJobNote

    ''' <summary>
    ''' The job whose notes are listed; new notes are attached to it, and 0 or less keeps Add and
    ''' Delete disabled.
    ''' </summary>
    Private mJobId As Integer
    Private mReadOnly As Boolean

    ''' <summary>
    ''' Sets both flags before RefreshMe, since the enabled state and the query both read them. Add
    ''' and Delete need a writable control, a saved job and the JobNote permission.
    ''' </summary>
    Public Sub InitMe(ByVal jobId As Integer, ByVal [readOnly] As Boolean)
        mJobId = jobId
        mReadOnly = [readOnly]
        bbiAddNote.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasAddPermission("JobNote", 0)
        bbiDeleteNote.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasDeletePermission("JobNote", 0)
        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        ' Replaces the grid source with a new fetch for mJobId; every successful add, edit or
        ' delete ends here.
        gridMain.DataSource = JobNote.SelectAll_ByJobID(mJobId)
    End Sub

    Private Sub bbiAddNote_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddNote.ItemClick
        Using frm As New AddEditJobNote(AddEditJobNote.Operation.Add, mJobId)
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiEditNote_ItemClick(sender As Object, e As EventArgs) Handles bbiEditNote.ItemClick, vwMain.DoubleClick
        ' An empty grid or no focused row gives Nothing, so nothing opens.
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        If row Is Nothing Then Return
        Using frm As New AddEditJobNote(AddEditJobNote.Operation.Edit, mJobId, CInt(row("JobNoteID")))
            ' A read-only control still lets notes be viewed, but the form is switched to
            ' view-only before it is shown.
            If mReadOnly Then frm.SetViewOnly()
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiDeleteNote_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteNote.ItemClick
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        If row Is Nothing Then Return
        If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            JobNote.delete(CLng(row("JobNoteID")))
            RefreshMe()
        End If
    End Sub

    Private Sub bbiRefreshNotes_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshNotes.ItemClick
        RefreshMe()
    End Sub

End Class
