' Presents a settings panel where the user picks a default country and marks one of that country's
' states as the default. InitMe loads the countries, selects the flagged one and fills the state
' grid. Edits to the combo or the grid set mIsDirty. save writes the country and then the state,
' but only once InitMe has loaded the panel and something has changed.
Imports System.ComponentModel
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports DevExpress.XtraGrid.Views.Base

Public Class ctrSettingLocation
    Implements ISetting

    Private mIsLoaded As Boolean = False
    Private mIsDirty As Boolean = False
    ''' <summary>
    ''' Holds the states of the selected country and is the grid's data source; both the
    ''' single-default check and SaveStates read it.
    ''' </summary>
    Private mStates As DataTable = Nothing

    Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
        Get
            Return mIsDirty
        End Get
    End Property

    Public Sub InitMe(settings As Library.DAL.SystemSetting) Implements ISetting.InitMe
        'To prevent reload destroy binding
        If mIsLoaded = True Then Exit Sub
        If settings Is Nothing Then Exit Sub

        bindCountry()

        mIsLoaded = True
        ' Reset here because setting cboCountry.EditValue in bindCountry can raise
        ' EditValueChanged, which marks the panel dirty before the user has changed anything.
        mIsDirty = False

    End Sub
    Public Sub save() Implements ISetting.save
        If Not mIsLoaded Then Exit Sub
        If Not mIsDirty Then Exit Sub

        ' Cleared before saving; SaveStates logs its own errors and sets the flag again after a failed save.
        mIsDirty = False
        SaveStates()

    End Sub
    Private Sub bindCountry()
        Dim ds As DataSet = Library.DAL.Country.SelectAllCountry()
        cboCountry.Properties.DataSource = ds.Tables(0)
        Dim iDefault As Integer = 0
        For Each drow As DataRow In ds.Tables(0).Rows
            ' Null flags are skipped and the first flagged row wins, so rows flagged false,
            ' true(ID 5), true(ID 7) give 5.
            If Not DBNull.Value.Equals(drow("isDefault")) AndAlso CBool(drow("isDefault")) Then
                iDefault = CInt(drow("CountryID"))
                Exit For
            End If
        Next

        ' If no row is flagged, or the flagged ID is not positive, the first country in the table
        ' is used instead.
        If iDefault <= 0 Then iDefault = CInt(ds.Tables(0).Rows(0).Item("CountryID"))
        cboCountry.EditValue = iDefault
        LoadStates(iDefault)
    End Sub
    Private Sub LoadStates(ByVal countryId As Integer)
        Try
            vwState.BeginDataUpdate()
            If mStates IsNot Nothing Then
                mStates.Clear()
            End If
            mStates = Library.DAL.State.statesByCountry(countryId)
            griState.DataSource = mStates
        Catch ex As Exception
            LogError.Write("System error loading system settings.", "Loading system settings - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            vwState.EndDataUpdate()
        End Try
    End Sub
    Private Sub SaveStates()
        Try

            'First, save country
            Library.DAL.Country.setDefaultCountry(CInt(cboCountry.EditValue))

            'Second, save the state
            Dim DefaultStateID As Integer = 0
            ' If no row is checked, DefaultStateID stays 0 and 0 is passed to setDefaultState.
            Dim rows As DataRow() = mStates.Select("DefaultSelect=true")
            If rows.Length > 0 Then DefaultStateID = CInt(rows(0)("StateID"))
            State.setDefaultState(DefaultStateID)

        Catch ex As Exception
            ' Sets the flag again so a later save call retries this write.
            mIsDirty = True
            LogError.Write("System error saving default state information.", "Saving default state information - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub vwState_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles vwState.CellValueChanged
        mIsDirty = True
        'Make sure only one state as a default location
        Dim drRow As DataRow = vwState.GetDataRow(e.RowHandle)
        If drRow IsNot Nothing Then
            ' Only a newly checked row clears the others, so unchecking a row can leave no default
            ' state.
            If CBool(drRow("DefaultSelect")) Then
                For Each drState As DataRow In mStates.Rows
                    If drState("StateID") <> drRow("StateID") Then
                        drState("DefaultSelect") = False
                    End If
                Next
                ' Commits the edits in the table, because the default choice lives only in mStates
                ' until SaveStates reads it.
                mStates.AcceptChanges()
            End If
        End If
    End Sub

    Private Sub cboCountry_EditValueChanged(sender As Object, e As EventArgs) Handles cboCountry.EditValueChanged
        If cboCountry.EditValue IsNot Nothing Then
            ' Changing the country sets mIsDirty, so it is saved even without a state edit.
            mIsDirty = True
            LoadStates(CInt(cboCountry.EditValue))
        Else
            ' With no country selected, the state rows are emptied instead of being reloaded.
            If Me.griState.DataSource IsNot Nothing Then CType(Me.griState.DataSource, DataTable).Rows.Clear()
        End If
    End Sub
    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' Pushes the check box value into the row as soon as it changes, so CellValueChanged runs
        ' on the click and not only when focus leaves the cell.
        vwState.PostEditor()
    End Sub
End Class
