Imports DevExpress.XtraGrid.Views.Base
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity

''' <summary>
''' Lists the makes with their models; AddEditMakeModelForm adds, edits and deletes a make and its
''' models.
''' </summary>
Public Class ManageMakeModelForm

    ''' <summary>
    ''' Both permissions are read once, when the form is created. A permission that changes while
    ''' the form is open takes effect only in a new form.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("MakeModel", 0)
    Private m_HasEdit As Boolean = Security.HasEditPermission("MakeModel", 0)

    ''' <summary>
    ''' Rebuilds the grid from an in-memory table with one row per make. All models are loaded once
    ''' and filtered per make. A make with models "A" and "B" gets "A, B", and one without models
    ''' gets an empty string.
    ''' </summary>
    Public Sub PopulateListBox()
        Try
            Dim dt As New DataTable
            dt.Columns.Add(New DataColumn("MakeID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("MakeName", GetType(String)))
            dt.Columns.Add(New DataColumn("Models", GetType(String)))
            Dim models As List(Of Model) = Model.getAllAsObjects()
            For Each m As Make In Make.getAllAsObjects()
                dt.Rows.Add(m.MakeID, m.MakeName, String.Join(", ", models.Where(Function(x) x.MakeID = m.MakeID).Select(Function(x) x.ModelName)))
            Next
            gcMakeModel.DataSource = dt
        Catch ex As Exception
            LogError.Write("System error loading makes and models.", _
                    "Loading makes and models - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
        ' Runs after the Try block, so the buttons are reset even when loading fails and the grid
        ' keeps its old data.
        ControlPermission()
    End Sub

    Private Sub DisplayEditForm()
        Dim makeID As Object = gvMakeModel.GetRowCellValue(gvMakeModel.FocusedRowHandle, "MakeID")
        ' Leaves when no row value is available, such as when nothing is focused or the ID is
        ' empty.
        If makeID Is Nothing OrElse IsDBNull(makeID) Then Exit Sub
        Dim f As New AddEditMakeModelForm(CInt(makeID))
        f.ShowDialog()
        ' Reloads whatever the dialog returns, since the make or its models may have been saved or
        ' deleted.
        Me.PopulateListBox()
    End Sub

    Private Sub ControlPermission()
        bbiAdd.Enabled = m_HasAdd
        ' Edit needs the permission and a focused data row. Negative handles, as for group rows or
        ' no focus, disable it.
        bbiEdit.Enabled = m_HasEdit AndAlso gvMakeModel.FocusedRowHandle >= 0 AndAlso gvMakeModel.RowCount > 0
    End Sub

    Private Sub ManageMakeModelForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.PopulateListBox()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim f As New AddEditMakeModelForm()
        f.ShowDialog()
        Me.PopulateListBox()
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        Me.DisplayEditForm()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        Me.PopulateListBox()
    End Sub

    Private Sub gvMakeModel_DoubleClick(sender As Object, e As EventArgs) Handles gvMakeModel.DoubleClick
        ' A double-click follows the same rule as the Edit button.
        If bbiEdit.Enabled Then Me.DisplayEditForm()
    End Sub

    Private Sub gvMakeModel_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMakeModel.FocusedRowChanged
        ControlPermission()
    End Sub

End Class
