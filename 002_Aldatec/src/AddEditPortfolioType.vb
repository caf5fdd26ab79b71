' Adds a new portfolio type or edits an existing one, depending on whether the form was built with
' a nonzero ID. On load it picks the mode, checks permissions, fills the fields and the machine
' grid, and records which machines were selected at that point. The Add/Save button validates the
' form, inserts or updates the record, and then saves the machine links. Links are passed on as a
' comma-separated string of MachineID values from grid rows whose isSelected column is True.
' m_portfolioTypeID is passed to the insert call and then used for the link save that follows it.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity
Public Class AddEditPortfolioType
#Region "Declarations"
    ''' <summary>
    ''' Zero selects add mode. A positive value is loaded for editing.
    ''' </summary>
    Dim m_portfolioTypeID As Long
    ''' <summary>
    ''' Comma-separated machine IDs selected when the form loaded. They are compared with the
    ''' current selection to decide whether to offer updating operator assets.
    ''' </summary>
    Dim oldMachineLinks As String
#End Region
#Region "Constructors"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Me.New() runs the designer initialization before the ID is stored in the Long field.
    ''' </summary>
    Public Sub New(portfolioTypeID As Integer)
        Me.New()
        m_portfolioTypeID = portfolioTypeID
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Used when the user has View but not Edit permission. It locks the fields, the machine grid
    ''' and the save button.
    ''' </summary>
    Public Sub SetViewOnly()
        txtTypeName.Properties.ReadOnly = True
        btnAdd.Enabled = False
        vwMachines.OptionsBehavior.Editable = False
        txtDisplayIndex.Properties.ReadOnly = True
        chkOperator.Properties.ReadOnly = True
        chkAsset.Properties.ReadOnly = True
        chkSupplier.Properties.ReadOnly = True
        chkShowBroker.Properties.ReadOnly = True
        chkIsActive.Properties.ReadOnly = True
        chkExcludeFromAlert.Properties.ReadOnly = True
    End Sub
    Private Sub Save()
        Try
            If Not FormIsValid() Then Exit Sub

            ' An empty array is sent as alert groups on both insert and update.
            Dim alertGroups() As Byte = {}
            Dim iDisplayOrder As Integer = 0
            ' If the text is not a valid integer, TryParse leaves 0, so "abc" or an empty box
            ' gives display order 0.
            Integer.TryParse(txtDisplayIndex.Text, iDisplayOrder)

            If m_portfolioTypeID = 0 Then
                ' A return value of 0 counts as success. Any other value shows an error and keeps
                ' the dialog open.
                If DAL.PortfolioType.InsertPortfolioType(txtTypeName.Text, GlobalApp.UsUserID, Now, alertGroups, m_portfolioTypeID, chkSupplier.Checked, chkOperator.Checked, chkAsset.Checked, iDisplayOrder, chkShowBroker.Checked, chkIsActive.Checked, chkExcludeFromAlert.Checked, txtNote.Text, False) = 0 Then
                    'save machine links has to be called after an insert only
                    saveMachineLinks(False)
                    DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    XtraMessageBox.Show("System error adding a new portfolio type.", "System error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                If DAL.PortfolioType.UpdatePortfolioType(m_portfolioTypeID, txtTypeName.Text, GlobalApp.UsUserID, Now, alertGroups, chkSupplier.Checked, chkOperator.Checked, chkAsset.Checked, iDisplayOrder, chkShowBroker.Checked, chkIsActive.Checked, chkExcludeFromAlert.Checked, txtNote.Text, False) = 0 Then
                    ' AskUpdate is True only here, so the operator-assets prompt can appear on
                    ' update only.
                    saveMachineLinks(True)
                    DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    XtraMessageBox.Show("System error adding a new portfolio type.", "System error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged and shown, and the dialog stays open, even if the record
            ' itself was already saved before the link save failed.
            LogError.Write("System error adding a new portfolio type.", "Adding a new portfolio type was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a string such as "3,7,12" from the selected rows, or returns "" when no row is
    ''' selected. The grid's DataSource is cast to a DataTable with isSelected and MachineID
    ''' columns.
    ''' </summary>
    Private Function getMachineLinkIDs() As String
        Dim retList As String = ""
        Dim dt As DataTable = griMachine.DataSource
        For Each dr As DataRow In dt.Rows
            If dr("isSelected") = True Then
                ' The comma is added only once retList already holds an ID, so the result has no
                ' leading separator.
                retList &= IIf(retList <> "", ",", "") & dr("MachineID").ToString
            End If
        Next

        Return retList
    End Function
    Private Sub saveMachineLinks(AskUpdate As Boolean)
        Dim machineIDs As String = getMachineLinkIDs()
        Dim UpdateOperChildData As Boolean = False

        ' AndAlso short-circuits, so the message box is shown only on update, with Operator
        ' checked and a selection that differs from the load-time snapshot. The comparison is by
        ' string, so the same IDs in a different order count as a change.
        If AskUpdate AndAlso chkOperator.Checked AndAlso machineIDs <> oldMachineLinks AndAlso XtraMessageBox.Show("Would you like to update 'Asset Operated' for all operators who have this portfolio type?", "Update Operator Assets", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then UpdateOperChildData = True

        DAL.PortfolioTypeExtended.saveMachineLinks(m_portfolioTypeID, machineIDs, UpdateOperChildData)
    End Sub
    ''' <summary>
    ''' Old error markers are cleared first so that a field fixed since the last attempt no longer
    ''' shows its error.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        errorProvider.ClearErrors()

        If String.IsNullOrEmpty(txtTypeName.Text) Then
            errorProvider.SetError(txtTypeName, "Please set a name for the portfolio type!")
            txtTypeName.Focus()
            Return False
        End If

        ' At least one of the three role checkboxes must be ticked.
        If Not chkSupplier.Checked AndAlso Not chkOperator.Checked AndAlso Not chkAsset.Checked Then
            XtraMessageBox.Show("Please identify if this is a Supplier, Operator, Asset/Equipment or Customer Portfolio type.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chkSupplier.Focus()
            Return False
        End If

        Return True
    End Function
    Private Sub edit()
        Dim o As DAL.PortfolioType = DAL.PortfolioType.SelectPortfolioType(m_portfolioTypeID)
        ' If no record comes back, the fields keep their defaults, but the machine grid is still
        ' loaded below.
        If o Is Nothing = False Then
            txtTypeName.Text = o.TypeName
            chkSupplier.Checked = o.AllowSupplier
            chkOperator.Checked = o.AllowOperator
            chkAsset.Checked = o.AllowAsset
            txtDisplayIndex.Text = o.DisplayOrder
            chkShowBroker.Checked = o.ShowBroker
            chkIsActive.Checked = o.isActive
            chkExcludeFromAlert.Checked = o.isExcludeFromAlert
            txtNote.Text = o.Notes
        Else
            XtraMessageBox.Show("System error loading existing portfolio type", "System error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        griMachine.DataSource = DAL.PortfolioTypeExtended.getMachineLinks(m_portfolioTypeID)
        ' The snapshot is taken after the grid is bound, so saving without changing the selection
        ' does not trigger the prompt.
        oldMachineLinks = getMachineLinkIDs()

    End Sub
    Private Sub OnFormLoad()
        Try
            If m_portfolioTypeID = 0 Then
                Text = "Add Portfolio Type"
                btnAdd.Text = "Add"
                btnAdd.Enabled = Security.HasPermission("PortfolioType", "Add", GlobalApp.UsUserID)
                ' The link list for ID 0 fills the grid. The baseline is empty, but an insert
                ' passes AskUpdate False, so no comparison is made.
                griMachine.DataSource = DAL.PortfolioTypeExtended.getMachineLinks(m_portfolioTypeID)
                chkIsActive.Checked = True
                chkExcludeFromAlert.Checked = False
                oldMachineLinks = ""
            Else
                Text = "Edit Portfolio Type"
                btnAdd.Text = "Update"
                ' A negative ID skips loading, which leaves empty fields and an unbound grid.
                If m_portfolioTypeID > 0 Then edit()

                ' This replaces the "Update" label set a few lines above.
                btnAdd.Text = "Save"
                btnAdd.Enabled = Security.HasPermission("PortfolioType", "Edit", GlobalApp.UsUserID)
                If btnAdd.Enabled = False Then
                    ' Without Edit permission, View permission gives read-only mode. Without View
                    ' as well, a permission-denied message appears and the form closes.
                    If Security.HasPermission("PortfolioType", "View", GlobalApp.UsUserID) = True Then SetViewOnly() Else MainShared.ShowPermissionDenied() : Close()
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error loading portfolio type details.", "Loading portfolio type details was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
#End Region
#Region "Handles"
    Private Sub AddEditPortfolioType_Load(sender As Object, e As EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Save()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub GridViewColumnCheckboxHeader_TypeOfWork_ColumnCheckedChanged(sender As Object, e As ColumnCheckedChangedEventArgs) Handles GridViewColumnCheckboxHeader_TypeOfWork.ColumnCheckedChanged
        ' The header checkbox is ignored in view-only mode.
        If vwMachines.OptionsBehavior.Editable = False Then Exit Sub
        checkUnCheckAll(e.Checked, griMachine.DataSource, GridViewColumnCheckboxHeader_TypeOfWork.CheckFieldName)
        vwMachines.RefreshData()
    End Sub

    Private Sub checkUnCheckAll(check As Boolean, data As Data.DataTable, CheckFieldName As String)
        Try
            If data Is Nothing Then Exit Sub

            ' Only rows the view currently holds are visited, so rows hidden by a filter keep
            ' their value. Rows that return Nothing from GetDataRow are skipped.
            For r As Integer = 0 To vwMachines.RowCount - 1
                Dim row As DataRow = vwMachines.GetDataRow(r)
                If row Is Nothing Then Continue For

                row(CheckFieldName) = check
            Next
            ' AcceptChanges commits the new check values, so the rows are no longer marked as
            ' modified.
            data.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Programming Notes"

#End Region
#Region "Other"

#End Region
End Class
