Imports Aldatec.Library
Imports DevExpress.XtraEditors

''' <summary>
''' The job types, each opened in frmAddEditJobType to manage its sub-types (Jobs ▸ Sub-Types).
''' </summary>
Public Class frmJobTypes

    ''' <summary>
    ''' Replaces the grid's data with a fresh fetch of every job type; load and the refresh button
    ''' both use it.
    ''' </summary>
    Public Sub RefreshMe()
        gridMain.DataSource = JobType.getAll()
    End Sub

    Private Sub frmJobTypes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshMe()
    End Sub

    ''' <summary>
    ''' One handler serves both the edit button and a double-click on the grid view.
    ''' </summary>
    Private Sub bbiEdit_ItemClick(sender As Object, e As EventArgs) Handles bbiEdit.ItemClick, vwMain.DoubleClick
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        ' When the focused handle gives no data row, nothing opens.
        If row Is Nothing Then Return
        ' The dialog is modal and is disposed once it closes.
        Using frm As New frmAddEditJobType(CInt(row("JobTypeID")))
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        RefreshMe()
    End Sub

End Class
