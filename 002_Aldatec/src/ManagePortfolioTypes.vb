' Manages portfolio types in a grid form, with add, edit, view and delete actions that hand single
' records to the AddEditPortfolioType dialog. The grid is filled from a data-access query that
' also returns each type's operator count, and it is reloaded after any dialog closes with OK.
' ControlBtt sets the Edit and Delete buttons from the current selection and the user's
' permissions, and the grid's data-source, focus and row-count events call it. Add and Delete
' permissions are read once per form instance.
Imports Aldatec.Library
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Public Class ManagePortfolioTypes

    ''' <summary>
    ''' Both permission flags are evaluated when the form instance is constructed, so a permission
    ''' change only takes effect when the form is opened again.
    ''' </summary>
    Dim m_HasAdd As Boolean = NewSecurity.Security.HasPermission("PortfolioType", "Add", GlobalApp.UsUserID)
    Dim m_HasDelete As Boolean = NewSecurity.Security.HasPermission("PortfolioType", "Delete", GlobalApp.UsUserID)

    Public Sub New()

        InitializeComponent()


    End Sub
    ''' <summary>
    ''' The grid is loaded only after the form is shown, so it fills after the Load handler has
    ''' already set the Add button.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        LoadPortfolioTypes()
    End Sub

    Private Sub LoadPortfolioTypes()
        Try

            ' Binds the first table of the returned DataSet. Replacing the data source raises the
            ' view's DataSourceChanged event, which re-runs ControlBtt.
            gcPortfolioTypes.DataSource = DAL.PortfolioTypeExtended.SelectAllWithCountOperators.Tables(0)

        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
            XtraMessageBox.Show("System error loading portfolio types.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddPortfolioType()
        ' The Using block disposes the modal dialog. The grid reloads only when the dialog returns
        ' OK, so a cancelled add leaves the current rows as they are.
        Using frmLI As New AddEditPortfolioType()

            If frmLI.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadPortfolioTypes()
            End If
        End Using

    End Sub

    Private Sub DisplayEditForm()
        Try
            ' A disabled Edit button means no row is selected, so there is nothing to edit.
            If bbiEdit.Enabled = False Then Return

            Dim sel() As Integer = gvPortfolioTypes.GetSelectedRows()
            If (sel.Length > 0) Then
                Dim i As Integer = 0
                For Each selectionRowHandle As Integer In sel
                    i = 0
                    ' GetRowCellValue returns an Object. A null or non-numeric ID makes TryParse
                    ' leave i at 0, and that row is skipped.
                    Integer.TryParse(gvPortfolioTypes.GetRowCellValue(selectionRowHandle, colPortfolioTypeID), i)
                    If i > 0 Then
                        ' Each selected row opens its own modal edit dialog in turn, and the grid
                        ' reloads after every dialog that returns OK.
                        Using frmLI As New AddEditPortfolioType(i)
                            If frmLI.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                LoadPortfolioTypes()
                            End If
                        End Using
                    End If
                Next
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
            XtraMessageBox.Show("System error showing edit portfolio type form!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ViewPortfolioType()
        Try
            If bbiEdit.Enabled = False Then Return
            Dim sel() As Integer = gvPortfolioTypes.GetSelectedRows()
            If (sel.Length > 0) Then
                Dim i As Integer = 0
                For Each selectionRowHandle As Integer In sel
                    i = 0
                    Integer.TryParse(gvPortfolioTypes.GetRowCellValue(selectionRowHandle, colPortfolioTypeID), i)
                    If i > 0 Then
                        Using frm As New AddEditPortfolioType(i)
                            ' The same dialog is reused for viewing, switched to read-only before
                            ' it is shown, and its result is ignored because nothing can change.
                            frm.SetViewOnly()
                            frm.ShowDialog()
                        End Using
                    End If
                Next
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
            XtraMessageBox.Show("System error viewing portfolio type form.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DeletePortfolioType()
        Try

            Dim sel() As Integer = gvPortfolioTypes.GetSelectedRows()
            If (sel.Length > 0) Then
                Dim i As Integer = 0
                Dim strDescription As String = String.Empty
                ' Sorting the row handles and then reversing them deletes from the highest handle
                ' down. This keeps each DeleteRow call from shifting the handles of rows still
                ' waiting in the loop, for example handles 5, 3 and 1 instead of 1, 3 and 5.
                Array.Sort(sel)
                Array.Reverse(sel)

                For Each selectionRowHandle As Integer In sel
                    i = 0
                    Integer.TryParse(gvPortfolioTypes.GetRowCellValue(selectionRowHandle, colPortfolioTypeID), i)
                    If Not gvPortfolioTypes.GetRowCellValue(selectionRowHandle, colTypeName) Is Nothing Then
                        strDescription = gvPortfolioTypes.GetRowCellValue(selectionRowHandle, colTypeName).ToString()
                    Else
                        strDescription = String.Empty
                    End If
                    If i > 0 Then
                        ' Re-reads the record so the delete call gets its current ID and
                        ' UpdateVer. If the record can no longer be found, the row is skipped
                        ' without a prompt.
                        Dim ct As DAL.PortfolioType = DAL.PortfolioType.SelectPortfolioType(i)

                        If Not ct Is Nothing Then

                            ' The prompt is shown once for each selected row. Choosing Cancel
                            ' returns at once and stops the rest of the loop, so rows later in the
                            ' order are left untouched.
                            If XtraMessageBox.Show("Are you sure you want to delete?", "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                                Return
                            End If

                            ' Types still referenced by operators are refused. Return also ends
                            ' the loop, so any remaining selected rows are not processed.
                            Dim iCountOperators As Integer = DAL.PortfolioTypeExtended.SelectCountOperators(i)
                            If iCountOperators > 0 Then
                                XtraMessageBox.Show("This portfolio type is used by " & iCountOperators.ToString() & " operators. It cannot be deleted!", "Delete portfolio type", MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                Return
                            End If


                            ' Only a return value of 0 counts as success. Any other result leaves
                            ' the grid row in place and shows no message.
                            If DAL.PortfolioType.DeletePortfolioType(ct.PortfolioTypeID, ct.UpdateVer) = 0 Then
                                XtraMessageBox.Show("Portfolio type deleted!")
                                gvPortfolioTypes.DeleteRow(selectionRowHandle)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
            XtraMessageBox.Show("System error deleting portfolio type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ManagePortfolioTypes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Try


                bbiAdd.Enabled = m_HasAdd


            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
                XtraMessageBox.Show("System error loading manage portfolio types form.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
            ' The Finally block restores the default cursor whether or not setting up the Add
            ' button failed.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick

        AddPortfolioType()

    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick

        DisplayEditForm()

    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick

        DeletePortfolioType()

    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        LoadPortfolioTypes()

    End Sub

    Private Sub gvPortfolioTypes_DataSourceChanged(sender As Object, e As EventArgs) Handles gvPortfolioTypes.DataSourceChanged

        ControlBtt()

    End Sub


    Private Sub gvPortfolioTypes_DoubleClick(sender As Object, e As EventArgs) Handles gvPortfolioTypes.DoubleClick
        If Me.bbiEdit.Enabled = True Then
            DisplayEditForm()
        Else
            ViewPortfolioType()
        End If
    End Sub

    Private Sub gvPortfolioTypes_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPortfolioTypes.FocusedRowChanged
        ControlBtt()
    End Sub

    ''' <summary>
    ''' Edit is enabled whenever at least one row is selected, but Delete also needs the user's
    ''' Delete permission. With no selection, both are disabled.
    ''' </summary>
    Private Sub ControlBtt()
        Try


            Dim sel() As Integer = gvPortfolioTypes.GetSelectedRows()
            If (sel.Length > 0) Then
                Me.bbiEdit.Enabled = True
                Me.bbiDelete.Enabled = m_HasDelete
            Else
                Me.bbiEdit.Enabled = False
                Me.bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            XtraMessageBox.Show("An error occured during layout selection:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Row-count changes, such as after DeleteRow, re-evaluate the buttons so they are disabled
    ''' once no rows remain selected.
    ''' </summary>
    Private Sub gvPortfolioTypes_RowCountChanged(sender As Object, e As EventArgs) Handles gvPortfolioTypes.RowCountChanged

        ControlBtt()
    End Sub


End Class
