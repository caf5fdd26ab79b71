Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors

''' <summary>
''' The instructions of one job (Instructions tab of frmJob and ctrJobDetail), in sequence order:
''' added and edited through AddEditJobInstruction, moved up or down, saved as a template or
''' filled from templates.
''' </summary>
Public Class ctrJobInstruction

    Private mJobId As Integer
    Private mReadOnly As Boolean

    ''' <summary>
    ''' Must run before any other member, since it sets the job id and read-only flag that
    ''' ApplySecurity and RefreshMe read.
    ''' </summary>
    Public Sub InitMe(ByVal jobId As Integer, ByVal [readOnly] As Boolean)
        mJobId = jobId
        mReadOnly = [readOnly]
        ApplySecurity()
        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        Dim list As List(Of JobInstruction) = JobInstruction.getByJobID(mJobId)
        ' A missing SeqNo sorts as 0, so unnumbered instructions come first, with ties broken by
        ' id: numbers 2, none, 1 show as none, 1, 2. The result is a new List so Rows can read it
        ' back.
        gridMain.DataSource = list.OrderBy(Function(i) i.SeqNo.GetValueOrDefault).ThenBy(Function(i) i.JobInstructionID).ToList()
    End Sub

    Private Sub ApplySecurity()
        ' Editing needs a saved job (id above 0) and a writable view; saving as a template skips
        ' the read-only check and needs only a saved job and the Templates add right.
        Dim canEdit As Boolean = Not mReadOnly AndAlso mJobId > 0
        bbiAddJobInstruction.Enabled = canEdit AndAlso NewSecurity.Security.HasAddPermission("JobInstruction", 0)
        bbiDeleteJobInstruction.Enabled = canEdit AndAlso NewSecurity.Security.HasDeletePermission("JobInstruction", 0)
        bbiMoveUpJobInstruction.Enabled = canEdit AndAlso NewSecurity.Security.HasEditPermission("JobInstruction", 0)
        ' Moving down and loading templates reuse the rights already worked out for moving up and
        ' adding.
        bbiMoveDownJobInstruction.Enabled = bbiMoveUpJobInstruction.Enabled
        bbiJobInstructionLoadTemplate.Enabled = bbiAddJobInstruction.Enabled
        bbiJobInstructionAddTemplate.Enabled = mJobId > 0 AndAlso NewSecurity.Security.HasAddPermission("Templates", 0)
    End Sub

    Private ReadOnly Property Rows As List(Of JobInstruction)
        Get
            ' Nothing until RefreshMe has set the grid's data.
            Return TryCast(gridMain.DataSource, List(Of JobInstruction))
        End Get
    End Property

    Private Sub bbiAddJobInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddJobInstruction.ItemClick
        Dim lastSeq As Integer = 0
        ' The highest SeqNo goes to the form: 5 for numbers 1, 2 and 5, and 0 for an empty list.
        If Rows IsNot Nothing AndAlso Rows.Count > 0 Then lastSeq = Rows.Max(Function(i) i.SeqNo.GetValueOrDefault)
        Using frm As New AddEditJobInstruction(AddEditJobInstruction.Operation.Add, mJobId, lastSeq)
            ' The job's scheduled start and finish are the instruction's default due times.
            Dim job As Job = Job.GetObject(mJobId)
            ' The start date is always copied; the start time and the finish date and time are
            ' copied only when the job has them.
            If job IsNot Nothing Then
                frm.DateDueStartValue = job.DTSDate
                If job.DTSTime.HasValue Then frm.TimeDueStartTimeValue = job.DTSTime.Value
                If job.DTFDate.HasValue Then frm.DateDueFinishValue = job.DTFDate.Value
                If job.DTFTime.HasValue Then frm.TimeDueFinishTimeValue = job.DTFTime.Value
            End If
            ' The list reloads only when the form closes with OK.
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiEditJobInstruction_ItemClick(sender As Object, e As EventArgs) Handles bbiEditJobInstruction.ItemClick, vwMain.DoubleClick
        Dim row As JobInstruction = TryCast(vwMain.GetFocusedRow(), JobInstruction)
        If row Is Nothing Then Return
        Using frm As New AddEditJobInstruction(AddEditJobInstruction.Operation.Edit, mJobId, row.SeqNo.GetValueOrDefault, row.JobInstructionID)
            ' Double-click still opens the form in a read-only grid, but only to view.
            If mReadOnly Then frm.SetViewOnly()
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiDeleteJobInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteJobInstruction.ItemClick
        Dim row As JobInstruction = TryCast(vwMain.GetFocusedRow(), JobInstruction)
        If row Is Nothing Then Return
        If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The record is deleted only on Yes, and the grid reloads afterwards.
            JobInstruction.delete(row.JobInstructionID)
            RefreshMe()
        End If
    End Sub

    Private Sub bbiMoveUpJobInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMoveUpJobInstruction.ItemClick
        MoveFocused(-1)
    End Sub

    Private Sub bbiMoveDownJobInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMoveDownJobInstruction.ItemClick
        MoveFocused(1)
    End Sub

    ''' <summary>
    ''' Moves the focused instruction one place and numbers the list 1, 2, 3 ... in the new order,
    ''' writing only the sequence numbers that changed.
    ''' </summary>
    Public Sub MoveFocused(ByVal offset As Integer)
        Dim list As List(Of JobInstruction) = Rows
        Dim row As JobInstruction = TryCast(vwMain.GetFocusedRow(), JobInstruction)
        If list Is Nothing OrElse row Is Nothing Then Return
        Dim index As Integer = list.IndexOf(row)
        ' Moving the top row up or the bottom row down does nothing.
        If index + offset < 0 OrElse index + offset >= list.Count Then Return
        list.RemoveAt(index)
        list.Insert(index + offset, row)
        ' Renumbering the whole list also closes gaps. After moving C above B in A1, B2, C3, C
        ' gets 2 and B gets 3, and A is not written.
        For i As Integer = 0 To list.Count - 1
            If list(i).SeqNo.GetValueOrDefault <> i + 1 Then JobInstruction.updateSequence(list(i).JobInstructionID, i + 1)
        Next
        RefreshMe()
        ' RefreshMe sorts by the new numbers, so the moved row is again at index + offset and
        ' focus follows it.
        vwMain.FocusedRowHandle = index + offset
    End Sub

    Private Sub bbiRefreshJobInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshJobInstruction.ItemClick
        RefreshMe()
    End Sub

    Private Sub bbiJobInstructionAddTemplate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiJobInstructionAddTemplate.ItemClick
        ' A template needs at least one instruction in the grid.
        If Rows Is Nothing OrElse Rows.Count = 0 Then
            XtraMessageBox.Show("Please enter Instructions", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Using frm As New AskForInputDialog
            frm.HideSearch = True
            frm.Text = "Save as Template"
            frm.PromptMessage = "Template Name:"
            ' Cancel or a blank name stops without saving.
            If frm.ShowDialog() <> DialogResult.OK OrElse frm.InputText.Trim.Length = 0 Then Return
            MainScreen.saveJobInStructionAsTemplate(mJobId, GlobalApp.UsUserID, frm.InputText.Trim)
        End Using
    End Sub

    Private Sub bbiJobInstructionLoadTemplate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiJobInstructionLoadTemplate.ItemClick
        ' -1 stays for the asset type or job type when the job or its asset can't be found.
        Dim assetTypeID As Integer = -1
        Dim jobTypeID As Integer = -1
        Dim job As Job = Job.GetObject(mJobId)
        If job IsNot Nothing Then
            jobTypeID = job.JobTypeID
            Dim asset As Asset = Asset.GetObject(job.IDAsset)
            If asset IsNot Nothing Then assetTypeID = asset.MachineID
        End If
        Using frm As New SearchJobInstructionTemplate(assetTypeID, jobTypeID)
            If frm.ShowDialog() = DialogResult.OK AndAlso frm.SelectedJobInstructionTemplateIDS.Count > 0 Then
                ' The chosen template ids go as one comma list, so 4 and 9 become "4,9", and the
                ' grid reloads after the copy.
                MainScreen.copyFromRemplate(mJobId, String.Join(",", frm.SelectedJobInstructionTemplateIDS), GlobalApp.UsUserID)
                RefreshMe()
            End If
        End Using
    End Sub

End Class
