' Provides a dialog that adds or edits one asset type, held as a Library.Machine. The constructor
' sets the mode: the parameterless one means Add, and the one taking an ID means Edit. On load the
' form is retitled, and in Edit mode the record is fetched into the text boxes. The main button
' sends control to the add or update path; each one validates, copies the fields into
' m_machineInfo and saves. On success it sets DialogResult to OK and closes, so callers read
' CurrentAssetType afterwards, while exceptions are caught and logged instead of rethrown.
Imports Aldatec.Library.Machine
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors

Public Class AddEditAssetTypeForm

    ''' <summary>
    ''' Mode the form runs in, fixed by the constructor and checked on load, by the main button and
    ''' before a delete.
    ''' </summary>
    Public Enum Operation
        Add = 0
        Edit = 1
    End Enum

    Private m_operationType As Operation
    Private m_machineID As Integer
    ''' <summary>
    ''' Null until GetMachineDetails loads a record or AddMachine builds one.
    ''' </summary>
    Private m_machineInfo As Library.Machine
    ''' <summary>
    ''' After an OK result in Add mode, this holds the entered fields plus the ID returned by save.
    ''' </summary>
    Public ReadOnly Property CurrentAssetType() As Library.Machine
        Get
            Return m_machineInfo
        End Get
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_operationType = Operation.Add
    End Sub

    Public Sub New(ByVal machineID As Integer)
        ' Chains to the parameterless constructor so InitializeComponent runs before the mode is
        ' switched from Add to Edit.
        Me.New()
        m_machineID = machineID
        m_operationType = Operation.Edit
    End Sub

    Private Sub AddMachine()
        Try
            If Not IsFormValid() Then
                Exit Sub
            End If


            ' A new object is built on each attempt, so a retry after a failed save starts from
            ' the current text boxes.
            m_machineInfo = New Library.Machine(Nothing)
            m_machineInfo.MachineName = txtMachine.Text
            m_machineInfo.Abbreviation = txtAbbreviation.Text
            ' A blank display order, or one that is not a whole number in integer range, is saved
            ' as 0 instead of being rejected, so it never blocks the save.
            Dim displayOrder As Integer
            If String.IsNullOrEmpty(txtDisplayOrder.Text) OrElse Not Integer.TryParse(txtDisplayOrder.Text, displayOrder) Then
                m_machineInfo.DisplayOrder = 0
            Else
                m_machineInfo.DisplayOrder = displayOrder
            End If

            m_machineInfo.LastUpdated = Now
            m_machineInfo.UpdatedBy = GlobalApp.UsUserID

            Dim machineID As Int64
            ' Any ID above zero counts as success; CInt below throws for an ID beyond
            ' Integer.MaxValue, and the Catch logs that.
            machineID = Library.Machine.save(m_machineInfo, GlobalApp.UsUserID)
            If machineID > 0 Then
                m_machineInfo.MachineID = CInt(machineID)
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to add asset type at this time")
                ' None keeps the dialog open so the user can correct the fields and try again.
                DialogResult = DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error adding asset type.", "Adding asset type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub
    Private Sub UpdateMachine()
        Try

            If Not IsFormValid() Then
                Exit Sub
            End If

            ' In Edit mode the object comes only from GetMachineDetails, so a failed load leaves
            ' nothing to update.
            If (m_machineInfo Is Nothing) Then
                XtraMessageBox.Show("The selected asset type does not exist.", "Update asset type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If


            m_machineInfo.MachineName = txtMachine.Text
            m_machineInfo.Abbreviation = txtAbbreviation.Text
            Dim displayOrder As Integer
            If String.IsNullOrEmpty(txtDisplayOrder.Text) OrElse Not Integer.TryParse(txtDisplayOrder.Text, displayOrder) Then
                m_machineInfo.DisplayOrder = 0
            Else
                m_machineInfo.DisplayOrder = displayOrder
            End If

            m_machineInfo.LastUpdated = Now
            m_machineInfo.UpdatedBy = GlobalApp.UsUserID

            Dim machineID As Int64
            ' The loaded object is passed with its existing MachineID, and the returned ID is only
            ' tested for success.
            machineID = Library.Machine.save(m_machineInfo, GlobalApp.UsUserID)
            If machineID > 0 Then
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to update asset type at this time")
                DialogResult = DialogResult.None
            End If


        Catch ex As Exception
            LogError.Write("System error updating asset type.", "Updating asset type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name first, then the abbreviation, and stops at the first blank one, so at most
    ''' one error icon is shown; a field that passes has its error cleared. Text of only spaces
    ''' passes, because only Length is tested.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        If txtMachine.Text.Length = 0 Then
            errorProvider.SetError(txtMachine, "Asset type name may not be blank.")
            Return False
        Else
            errorProvider.SetError(txtMachine, String.Empty)
        End If

        If txtAbbreviation.Text.Length = 0 Then
            errorProvider.SetError(txtAbbreviation, "Asset type abbreviation name may not be blank.")
            Return False
        Else
            errorProvider.SetError(txtAbbreviation, String.Empty)
        End If

        Return True
    End Function

    Private Sub GetMachineDetails()
        Try

            m_machineInfo = Library.Machine.GetObject(m_machineID)
            If Not m_machineInfo Is Nothing Then
                txtMachine.Text = m_machineInfo.MachineName
                txtAbbreviation.Text = m_machineInfo.Abbreviation
                ' DisplayOrder is read through .Value, so a record without a display order throws
                ' here, and the Catch below logs it.
                txtDisplayOrder.Text = m_machineInfo.DisplayOrder.Value
            Else
                XtraMessageBox.Show("Could not load asset type details.")
                ' The form stays open with empty fields, and a later Update stops at the null
                ' check in UpdateMachine.
                DialogResult = DialogResult.None
                Exit Sub
            End If


        Catch ex As Exception
            LogError.Write("System error loading asset type details.", "Loading asset type details - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub
    Private Sub DeleteMachine(ByVal machineID As Integer, ByVal machineInfo As Library.Machine)
        Try

            If XtraMessageBox.Show("Are you sure you want to delete this asset type?", "Delete asset type", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The job count comes from the NoOfJobs column of the first row. A null set, no
                ' tables, no rows, an unparsable value or zero lets the delete go ahead.
                If (m_operationType = Operation.Edit) Then
                    Dim jobSet As DataSet = CountJobsByMachineID(machineID)
                    If Not jobSet Is Nothing AndAlso jobSet.Tables.Count > 0 AndAlso jobSet.Tables(0).Rows.Count > 0 Then
                        Dim numOfJobsByMachine As Integer = 0
                        If Integer.TryParse(jobSet.Tables(0).Rows(0).Item("NoOfJobs"), numOfJobsByMachine) AndAlso numOfJobsByMachine > 0 Then
                            XtraMessageBox.Show("Cannot delete asset type as it contains associated jobs", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If

                ' Deletes by the ID on the passed record, not by the machineID argument used for
                ' the job count.
                delete(machineInfo.MachineID)
                DialogResult = DialogResult.OK
                Me.Close()
            End If


        Catch ex As Exception
            LogError.Write("System error deleting asset type.", "Deleting asset type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub AddEditAssetTypeForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        If m_operationType = Operation.Add Then
            Text = "Add Asset Type"
            btnUpdate.Text = "&Add"
        Else
            Text = "Edit Asset Type"
            btnUpdate.Text = "&Update"
            GetMachineDetails()
        End If
    End Sub
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If m_operationType = Operation.Add Then
            AddMachine()
        Else
            UpdateMachine()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs)
        ' Passes the ID given to the constructor and the record loaded on form load.
        DeleteMachine(m_machineID, m_machineInfo)
    End Sub
End Class
