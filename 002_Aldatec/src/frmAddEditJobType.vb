' Shows a dialog for viewing a job type's code and description and for editing its list of
' sub-types in a grid. On load, Edit fills the two text boxes from the job type with id mId (only
' when mId is above 0) and then binds that job type's sub-type table to the grid. Save commits any
' pending grid edit and sends each named sub-type row to the library, writing the returned id back
' into the row, then closes with OK. Deleting a sub-type that has a stored id asks for
' confirmation and removes it through the library; a row without one is only dropped from the
' grid.
Imports DevExpress.XtraEditors

Public Class frmAddEditJobType
    ''' <summary>
    ''' Id of the job type being edited, 0 when the parameterless constructor is used; it is passed
    ''' as the parent id for every sub-type saved.
    ''' </summary>
    Private mId As Integer = 0
    ''' <summary>
    ''' Sub-type rows bound to the grid; filled by getSubTypes during Load and read back by Save, so
    ''' Save relies on Load having run first.
    ''' </summary>
    Private mSubTypes As DataTable


    Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal Id As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mId = Id
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Save()
        Try
            'ensure all controls are not in 'edit mode'
            'this will inturn save the subtype table
            Me.vwSubType.CloseEditor()
            ' Closing and posting the editor pushes a cell still being typed into mSubTypes;
            ' without it the loop below would miss the last edit.
            Me.vwSubType.PostEditor()
            Me.mSubTypes.AcceptChanges()

            If Me.IsFormValid = False Then Exit Sub
            Dim id As Integer = 0
            For Each row As DataRow In mSubTypes.Rows
                id = 0
                ' A DBNull id is treated as 0; new grid rows already get 0 from InitNewRow, and
                ' that 0 is what saveSubType receives.
                If Not (DBNull.Value.Equals(row("id"))) Then id = row("id")
                If Not (DBNull.Value.Equals(row("Name"))) Then
                    ' Rows whose name is null, empty or only spaces are skipped, so blank grid
                    ' rows are never sent to the library.
                    If row("Name").ToString.Trim.Length > 0 Then
                        id = Library.JobType.saveSubType(id, Me.mId, row("name").ToString)
                        ' Only a positive returned id is written back; e.g. a new row with id 0
                        ' that saves as 15 keeps 15, so a later save passes 15 instead of 0.
                        If id > 0 Then
                            row("id") = id
                        End If
                    End If
                End If

            Next
            Me.mSubTypes.AcceptChanges()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function IsFormValid() As Boolean
        Return True
    End Function

    Private Sub Edit()
        Try
            If mId > 0 Then
                Dim jobType As Library.JobType = Library.JobType.GetObject(mId)
                If Not jobType Is Nothing Then
                    txtJobType.Text = jobType.TypeCode
                    txtJobTypeName.Text = jobType.TypeDescription
                End If
            End If
            ' Runs even when mId is 0, so the grid is bound for a new job type too.
            getSubTypes() 'get all subtypes ready for designers modify

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub getSubTypes()
        Try
            mSubTypes = Library.JobType.getJobTypeDetails(mId)
            Me.griSubType.DataSource = mSubTypes

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddEditMakeModelForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Job Type"
        Edit()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Save()
    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub bbiDeleteModel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteModel.ItemClick
        deleteRow()
    End Sub

    Private Sub deleteRow()
        Try
            ' For a handle with no data row behind it, GetDataRow gives Nothing and the method
            ' exits.
            Dim row As DataRow = Me.vwSubType.GetDataRow(Me.vwSubType.FocusedRowHandle)
            If row Is Nothing Then Exit Sub
            'delete from library
            If Not (DBNull.Value.Equals(row("Id"))) AndAlso row("Id") > 0 Then
                ' Only rows with a positive id need confirmation and a library delete; any other
                ' row falls to the Else and is removed from the grid without asking.
                If XtraMessageBox.Show("Delete selected sub-type?", "Delete Sub-Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Library.JobType.deleteSubType(row("id"))
                    'delete from grid
                    Me.vwSubType.DeleteRow(Me.vwSubType.FocusedRowHandle)
                End If
            Else
                Me.vwSubType.DeleteRow(Me.vwSubType.FocusedRowHandle)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bbiEditModel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditModel.ItemClick
        Me.vwSubType.ShowEditor()
    End Sub

    Private Sub vwSubType_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles vwSubType.InitNewRow
        ' Name starts as an empty string and Id as 0, so Save treats the row as new and skips it
        ' until a name is typed.
        Me.vwSubType.SetRowCellValue(e.RowHandle, "Name", String.Empty)
        Me.vwSubType.SetRowCellValue(e.RowHandle, "Id", 0)
    End Sub


    Private Sub vwSubType_MouseDown(sender As Object, e As MouseEventArgs) Handles vwSubType.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim Info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.vwSubType.CalcHitInfo(New Point(e.X, e.Y))
            Dim modifiers As Keys = System.Windows.Forms.Control.ModifierKeys
            ' A right-click while Shift, Ctrl or Alt is held shows no menu.
            If modifiers <> Keys.None Then
                Return
            End If
            If (Info.InRow Or Info.InRowCell) AndAlso Info.RowHandle <> DevExpress.XtraGrid.GridControl.NewItemRowHandle Then
                ' Focusing the clicked row first makes the popup's edit and delete act on that row
                ' rather than the previously focused one.
                Me.vwSubType.FocusedRowHandle = Info.RowHandle
                PopupMenuModels.ShowPopup(System.Windows.Forms.Control.MousePosition)
            End If
        End If
    End Sub


    Private Sub vwSubType_KeyDown(sender As Object, e As KeyEventArgs) Handles vwSubType.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Negative handles, such as the new-item row, are skipped so Delete only acts on data
            ' rows.
            If Me.vwSubType.FocusedRowHandle >= 0 Then

                deleteRow()
            End If
        End If

    End Sub

End Class
