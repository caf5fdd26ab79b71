' Lists SMS log entries sent within a chosen date range. Loading the form defaults the range to
' the last 30 days, and showing it triggers the search, which binds the rows from
' BookingSMSExtended.SearchSMSLog to a read-only grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup
Imports Aldatec.Library

Public Class frmSMSLog

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Load has already set the default dates by now, so the first search covers the last 30
        ' days.
        cmdSearch.PerformClick()

    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            griSMSLog.BeginUpdate()


            ' Taking .Date drops the time of day, so both bounds are whole days.
            Dim datefrom As Date = dSentFrom.DateTime.Date
            Dim dateTo As Date = dtSentTo.DateTime.Date
            Dim dtSMSData As DataTable = BookingSMSExtended.SearchSMSLog(datefrom, dateTo)
            griSMSLog.DataSource = dtSMSData

            vwSMS.OptionsBehavior.Editable = False


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Sits in Finally so the grid resumes redrawing even when the search throws.
            griSMSLog.EndUpdate()
        End Try
    End Sub

    Private Sub frmSMSLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dSentFrom.EditValue = DateAdd(DateInterval.Day, -30, Now().Date)
        dtSentTo.EditValue = Now().Date
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Colours a lookup row's text with the ARGB integer in its "color" column; a null colour keeps
    ''' the default, and -65536 gives opaque red.
    ''' </summary>
    Private Sub cboClient_CustomDrawCell(sender As Object, e As LookUpCustomDrawCellArgs)
        Dim dataRowView As DataRowView = CType(e.Row, DataRowView)
        If dataRowView IsNot Nothing Then
            If Not DBNull.Value.Equals(dataRowView.Item("color")) Then
                e.Appearance.ForeColor = Color.FromArgb(dataRowView.Item("color"))
            End If
        End If
    End Sub
End Class
