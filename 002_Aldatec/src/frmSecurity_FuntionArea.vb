' Shows one grid row per function area with a Boolean check column per permission, and stores each
' area's checked set as an integer bit mask. On load, the permission definitions create the grid
' columns, and each area's AvailablePermissionBits value is split into those Booleans. On save,
' each row's checked columns are OR-ed back into a mask and written for every area in one
' transaction. A permission's code links the pieces: it is both the grid column's field name and
' the data column's name.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class frmSecurity_FuntionArea

    ''' <summary>
    ''' Loaded once when the form is created; LoadPermission and Save both walk this same table, so
    ''' the columns and mask bits stay aligned.
    ''' </summary>
    Private m_Permissions As DataTable = NewSecurity.Security.Permissions()

    Private Sub frmSecurityGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadPermission()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If Save() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function Save() As Boolean
        Dim mtran As IDbTransaction = Nothing
        Dim mConnection As IDbConnection = Nothing

        Try

            mConnection = SqlHelper.CreateConnection(Utils.ConnectionString)
            mConnection.Open()
            mtran = mConnection.BeginTransaction

            Dim dt As DataTable = griPermission.DataSource

            Dim Permission As Integer = 0

            For Each dr As DataRow In dt.Rows

                ' Reset for each area, so bits never carry over from the previous row.
                Permission = 0
                For Each drPermission As DataRow In m_Permissions.Rows
                    ' Example: if the checked permissions have BitwiseValue 1 and 4, Permission
                    ' becomes 1 Or 4 = 5.
                    If CBool(dr(drPermission("code").ToString)) Then
                        Permission = Permission Or CInt(drPermission("BitwiseValue"))
                    End If
                Next
                ' Every row is written, whether or not it was edited.
                NewSecurity.Security.Save_AvailablePermissionBits(mtran, CInt(dr("id")), Permission)
            Next

            mtran.Commit()
            mtran = Nothing

            mConnection.Close()
            mConnection = Nothing

            Return True
        Catch ex As Exception
            ' Rollback undoes the writes for all areas, and Save returns False, so the form stays
            ' open.
            If Not mtran Is Nothing Then mtran.Rollback()
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not mConnection Is Nothing Then mConnection.Close()
            mConnection = Nothing
        End Try

    End Function

    Private Sub LoadPermission()

        viewPermission.BeginUpdate()

        Try
            Dim TempTable As DataTable = NewSecurity.Security.FunctionAreas()

            Dim g As Integer
            Dim dr As DataRow
            Dim ColControl As GridColumn

            For g = 0 To m_Permissions.Rows.Count - 1
                dr = m_Permissions.Rows(g)

                ColControl = New GridColumn

                ColControl.Caption = dr("name")
                ColControl.ColumnEdit = chkPermission
                ColControl.FieldName = dr("code").ToString
                ColControl.Tag = dr("BitwiseValue")
                ColControl.Visible = True
                ColControl.OptionsColumn.AllowEdit = True
                ColControl.VisibleIndex = g + 1

                ' Named by code to match the grid column's FieldName, so the checkbox binds to
                ' this Boolean.
                TempTable.Columns.Add(dr("code"), GetType(System.Boolean))

                viewPermission.Columns.Add(ColControl)
            Next

            Dim PermissionBitValue As Integer = 0

            For Each drArea As DataRow In TempTable.Rows
                PermissionBitValue = drArea("AvailablePermissionBits")

                For j As Integer = 0 To m_Permissions.Rows.Count - 1

                    Dim BitValue As Integer = m_Permissions.Rows(j)("BitwiseValue")

                    ' Checked only when all of the permission's bits are set; with mask 5,
                    ' BitwiseValue 4 gives 5 And 4 = 4 (True), and 2 gives 0 (False).
                    If (PermissionBitValue And BitValue) = BitValue Then
                        drArea(m_Permissions.Rows(j)("code")) = True
                    Else
                        drArea(m_Permissions.Rows(j)("code")) = False
                    End If
                Next

            Next

            ' Marks the filled-in Booleans as unchanged original values.
            TempTable.AcceptChanges()
            griPermission.DataSource = TempTable
            viewPermission.BestFitColumns(True)
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            viewPermission.EndUpdate()
        End Try

    End Sub

    Private Sub chkPermission_CheckedChanged(sender As Object, e As EventArgs) Handles chkPermission.CheckedChanged
        ' Pushes the checkbox value into the row at once, so Save reads it even while the cell
        ' still has focus.
        viewPermission.PostEditor()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Nothing is written; the grid edits are dropped.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
