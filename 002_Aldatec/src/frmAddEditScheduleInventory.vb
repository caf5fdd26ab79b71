' A dialog for choosing an inventory item and an estimated quantity for a PMSchedule_PMInventory
' record, in add or edit mode. The constructor fixes the mode and, for edits, the record to
' change. On load the lookup is filled, then a new record is created or the existing record's
' values are copied into the controls. A valid Add/Update click writes the inputs into that record
' and closes with OK, and the caller then reads it through getPMSchedule_PMInventory.
Imports Aldatec.Library
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Aldatec.Library.Errors
Public Class frmAddEditScheduleInventory
    Enum Operation
        Add
        Edit
    End Enum

    Private m_operationType As Operation
    ''' <summary>
    ''' In Edit mode this is the caller's own instance, so btnAdd_Click changes the caller's record
    ''' directly.
    ''' </summary>
    Private m_CurrentObject As PMSchedule_PMInventory = Nothing

    ''' <summary>
    ''' Holds the filled values only after the dialog closed with OK.
    ''' </summary>
    Public Function getPMSchedule_PMInventory() As PMSchedule_PMInventory
        Return m_CurrentObject
    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnFormLoad()
        Try

            ' Runs first so the lookup has its data source before EditMode sets its EditValue to
            ' an InventoryItemID.
            LoadInventoryItem()

            If m_operationType = Operation.Add Then
                Me.Text = "Add New Schedule Inventory"
                Me.btnAdd.Text = "Add"
                m_CurrentObject = New PMSchedule_PMInventory
                ' Defaulting to 1 means the quantity already passes the greater-than-zero check.
                spQty.EditValue = 1
            Else
                Me.Text = "Edit Existing Schedule Inventory"
                Me.btnAdd.Text = "Update"
                If (m_CurrentObject IsNot Nothing) Then
                    EditMode()
                End If
            End If

        Catch ex As System.Exception
            LogError.Write("System error setting form properties.", _
                           "Setting form properties - operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex, _
                           MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub EditMode()

        If (m_CurrentObject Is Nothing) Then Return

        cboInventory.EditValue = m_CurrentObject.InventoryItemID
        spQty.EditValue = m_CurrentObject.EstQty
    End Sub
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click

        errorProvider.ClearErrors()

        ' Checks run in order and stop at the first failure, which focuses the control, marks it,
        ' and keeps the dialog open.
        If IsNothing(cboInventory.EditValue) Then
            cboInventory.Focus()
            errorProvider.SetError(cboInventory, "Please select an inventory item.")
            Return
        End If

        If Convert.ToDouble(spQty.EditValue) <= 0 Then
            spQty.Focus()
            errorProvider.SetError(spQty, "Please enter the quantity")
            Return
        End If

        ' Returns the bound InventoryItem, whose Code and Description are copied with the ID.
        Dim inventoryItemObj As InventoryItem = cboInventory.GetSelectedDataRow
        m_CurrentObject.InventoryItemID = CInt(cboInventory.EditValue)
        m_CurrentObject.Code = inventoryItemObj.Code
        m_CurrentObject.Description = inventoryItemObj.Description
        m_CurrentObject.EstQty = spQty.EditValue

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    'Initialisation
    Sub New(ByVal tmOperation As Operation)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_operationType = tmOperation
    End Sub

    ''' <summary>
    ''' Keeps a reference to the passed record rather than a copy.
    ''' </summary>
    Sub New(ByVal tmOperation As Operation, ByRef CurrentObject As PMSchedule_PMInventory)
        Me.New(tmOperation)

        m_CurrentObject = CurrentObject
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        cboInventory.Focus()
    End Sub

    Private Sub frmAddEditScheduleInstruction_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub

    Private Sub LoadInventoryItem()
        Try
            ' Only items returned for status True are offered, and InventoryItemID is the value
            ' that btnAdd_Click converts to Integer.
            Dim lstInventoryItem As List(Of InventoryItem) = InventoryItem.getActionObjectsByStatus(True)
            cboInventory.Properties.DataSource = lstInventoryItem
            cboInventory.Properties.DisplayMember = "Code"
            cboInventory.Properties.ValueMember = "InventoryItemID"

        Catch ex As System.Exception
            'Log the error message
            LogError.Write("System error loading Inventory Items.", _
                           "Inventory Items were not loaded and you will not be able to select a job type.", _
                           "Please check the error below and try again.", ex, _
                           MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

End Class
