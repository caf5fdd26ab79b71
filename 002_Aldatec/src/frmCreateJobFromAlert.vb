' Collects an estimated start and finish date and time for a job in a modal dialog. On load the
' start time defaults to 07:00 and the start date to the result of
' DAL.SystemSettingsExtended.GetNextWorkingDay. Editing the start date or time moves the finish
' date and time forward so they never fall before the start. The Add/Update button re-checks that
' order, marks any bad editor through the error provider and closes with OK, after which the
' caller reads the four date and time properties.
Imports Aldatec.Library

Public Class frmCreateJobFromAlert

    Private Sub frmCreateJobFromAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the hour matters here; today's date part is ignored because DTSTime takes its day
        ' from the date editor.
        Me.timeJobStartTime.Time = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 7, 0, 0)
        Me.dateJobStartDate.DateTime = DAL.SystemSettingsExtended.GetNextWorkingDay()
    End Sub

    '=================================================================================
    Public ReadOnly Property DTSDate() As DateTime
        Get
            Return Me.dateJobStartDate.DateTime.Date
        End Get
    End Property
    '=================================================================================
    Public ReadOnly Property DTSTime() As DateTime
        Get
            With Me.dateJobStartDate.DateTime.Date
                ' Joins the start editor's calendar day with the time editor's hour, minute and
                ' second, so a day D with 07:30:15 in the time box gives D at 07:30:15, and
                ' milliseconds are dropped.
                Dim dtStart As New DateTime(.Year, .Month, .Day, Me.timeJobStartTime.Time.Hour, Me.timeJobStartTime.Time.Minute, Me.timeJobStartTime.Time.Second)
                Return dtStart
            End With
        End Get
    End Property
    '=================================================================================
    Public ReadOnly Property DTFDate() As DateTime
        Get
            Return Me.dateJobFinishDate.DateTime.Date
        End Get
    End Property
    '=================================================================================
    Public ReadOnly Property DTFTime() As DateTime
        Get
            With Me.dateJobFinishDate.DateTime.Date
                ' Builds the finish moment in the same way as DTSTime, from the finish date editor
                ' and the finish time editor.
                Dim dtFinish As New DateTime(.Year, .Month, .Day, Me.timeJobFinishTime.Time.Hour, Me.timeJobFinishTime.Time.Minute, Me.timeJobFinishTime.Time.Second)
                Return dtFinish
            End With
        End Get
    End Property
    '=================================================================================
    Private Sub dateJobStartDate_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dateJobStartDate.EditValueChanged, timeJobStartTime.EditValueChanged

        '---make sure the date/time of job finish is not before the date/time of start
        If Me.dateJobFinishDate.DateTime = Nothing OrElse Me.dateJobStartDate.DateTime > Me.dateJobFinishDate.DateTime Then
            ' In VB, comparing a DateTime with Nothing tests for DateTime.MinValue, so an unset
            ' finish date is filled with the start's date, with the time part removed.
            Me.dateJobFinishDate.DateTime = Me.dateJobStartDate.DateTime.Date
        End If
        If Me.timeJobStartTime.Time <> Nothing Then
            ' The finish time is pulled up to the start time only when it is unset, or when both
            ' dates fall on the same day and the finish time is earlier. For example, a 09:00
            ' finish against a 10:00 start on the same day becomes 10:00.
            If Me.timeJobFinishTime.Time = Nothing OrElse (Me.dateJobFinishDate.DateTime.Date.Equals(Me.dateJobStartDate.DateTime.Date) AndAlso Me.timeJobFinishTime.Time < Me.timeJobStartTime.Time) Then
                Me.timeJobFinishTime.Time = Me.timeJobStartTime.Time
            End If

        End If

    End Sub
    '=================================================================
    Private Sub btnAddUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddUpdate.Click
        If Me.dateJobStartDate.EditValue Is Nothing Then
            Me.errorProvider.SetError(Me.dateJobStartDate, "Please set the estimated job start date")
            Me.dateJobStartDate.Focus()
            Exit Sub
        End If
        Me.errorProvider.SetError(Me.dateJobStartDate, String.Empty)
        '-----------------------------------------------------------------------------------------------
        If Me.dateJobFinishDate.EditValue Is Nothing Then
            Me.errorProvider.SetError(Me.dateJobFinishDate, "Please set the estimated job finish date")
            Me.dateJobFinishDate.Focus()
            Exit Sub
        End If
        Me.errorProvider.SetError(Me.dateJobFinishDate, String.Empty)
        '-----------------------------------------------------------------------------------------------
        If Me.dateJobFinishDate.DateTime.Date < Me.dateJobStartDate.DateTime.Date OrElse (Me.dateJobFinishDate.DateTime.Date.Equals(Me.dateJobStartDate.DateTime.Date) AndAlso Me.timeJobStartTime.Time > Me.timeJobFinishTime.Time) Then
            Me.errorProvider.SetError(Me.dateJobFinishDate, "Please set the correct estimated job finish date and time")
            Me.dateJobFinishDate.Focus()
            Exit Sub
        End If
        Me.errorProvider.SetError(Me.dateJobFinishDate, String.Empty)
        '---------
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelJob.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


End Class
