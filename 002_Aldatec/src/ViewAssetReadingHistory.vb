' Shows every reading recorded for one asset in a grid and lets the user delete selected readings.
' The asset id is passed to the constructor and stored in a field. On Load the readings are
' fetched with user details, copied into a four-column DataTable and bound to the grid. Deleting
' removes each selected reading through the library, drops those rows from the grid, commits the
' table and then calls UpdateAssetReading for the asset.
Imports Aldatec.Library
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Public Class ViewAssetReadingHistory

    ''' <summary>
    ''' Set only by the parameterized constructor; the parameterless one leaves it at 0, and that is
    ''' the id that would then be queried.
    ''' </summary>
    Private m_idAsset As Integer

    Sub New()
        InitializeComponent()


    End Sub

    Public Sub New(idAsset As Integer)
        Me.New()
        m_idAsset = idAsset
    End Sub

#Region "Private Functions"

    ''' <summary>
    ''' The column names and types here must match the fields copied from the query result in
    ''' LoadAssetReadingHistory.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("ReadingID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("ReadingValue", GetType(Double)))
        dt.Columns.Add(New DataColumn("DateAdded", GetType(Date)))
        dt.Columns.Add(New DataColumn("UserName", GetType(String)))
        Return dt
    End Function


    ''' <summary>
    ''' Load all readings for supplied asset id to screen 
    ''' </summary>
    Private Sub LoadAssetReadingHistory()
        Try
            ' On a reload the already bound table is reused and its rows are cleared, so the grid
            ' keeps the same source.
            Dim dt = TryCast(gcReading.DataSource, DataTable)
            If dt Is Nothing Then
                dt = DoGridInitialization()
            End If
            dt.Rows.Clear()
            Using ds As DataSet = Aldatec.Library.Reading.SelectAllByIDAsset_WithUserDetails(m_idAsset)
                ' A missing or empty result still leaves an empty table bound, so the grid shows
                ' no rows.
                If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                    ' Add rows to dt
                    For Each rw As DataRow In ds.Tables(0).Rows
                        Dim rwDt = dt.NewRow
                        rwDt("ReadingID") = rw("ReadingID")
                        rwDt("ReadingValue") = rw("ReadingValue")
                        rwDt("DateAdded") = rw("DateAdded")
                        rwDt("UserName") = rw("UserName")
                        dt.Rows.Add(rwDt)
                    Next
                End If
            End Using
            ' Assign to data grid
            gcReading.DataSource = dt
        Catch ex As Exception
            ' Any failure is logged and shown to the user with an OK button, and the form stays
            ' open.
            Errors.LogError.Write("System error loading asset readings.", "Loading asset readings. - operation was interrupted due to a system error.",
                       "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand,
                       Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Form Events"

    Private Sub ViewAssetReadingHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadAssetReadingHistory()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        Dim idReadingToRemove As New List(Of Integer)

        ' The ids are gathered first, so the library deletes, the grid deletion and the asset
        ' update all act on the same selection.
        For Each selRow In gvReading.GetSelectedRows
            idReadingToRemove.Add(CInt(gvReading.GetDataRow(selRow)("ReadingID")))
        Next

        If idReadingToRemove.Count > 0 Then
            If XtraMessageBox.Show("Delete selected rows?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each idReading In idReadingToRemove
                    Library.Reading.delete(idReading)
                Next
                gvReading.DeleteSelectedRows()
                ' AcceptChanges drops the rows marked Deleted, so they do not stay in the table as
                ' pending deletions.
                TryCast(gcReading.DataSource, DataTable).AcceptChanges()
                ' Runs once, after all the selected readings are deleted.
                Library.Asset.UpdateAssetReading(m_idAsset)
            End If
        End If

    End Sub

#End Region

End Class
