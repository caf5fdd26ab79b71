Imports Aldatec.Library
Imports DevExpress.XtraEditors

''' <summary>
''' The notes journal of the main window: the notes of one day (the public ones and the user's own
''' private ones), added and edited through AddEditNote.
''' </summary>
Public Class ctrNotes

    Public Sub InitMe()
        dtNoteDate.EditValue = Now.Date
    End Sub

    Public Sub RefreshMe()
        Dim ds As DataSet = NoteExtended.SelectAll_ByNoteDate(dtNoteDate.DateTime.Date, GlobalApp.UsUserID)
        If ds IsNot Nothing Then gridNotes.DataSource = ds.Tables(0)
    End Sub

    ''' <summary>
    ''' Edit stays open to every viewer: AddEditNote shows the note read-only without Edit rights.
    ''' </summary>
    Public Sub ApplySecurity()
        cmdAdd.Enabled = NewSecurity.Security.HasAddPermission("Notes", 0)
        cmdDelete.Enabled = NewSecurity.Security.HasDeletePermission("Notes", 0)
    End Sub

    Private Sub dtNoteDate_EditValueChanged(sender As Object, e As EventArgs) Handles dtNoteDate.EditValueChanged
        RefreshMe()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If New AddEditNote(AddEditNote.Operation.Add).ShowDialog() = DialogResult.OK Then RefreshMe()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click, vwNotes.DoubleClick
        Dim row As DataRow = vwNotes.GetDataRow(vwNotes.FocusedRowHandle)
        If row Is Nothing Then Return
        If New AddEditNote(AddEditNote.Operation.Edit, CInt(row("NoteID"))).ShowDialog() = DialogResult.OK Then RefreshMe()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim row As DataRow = vwNotes.GetDataRow(vwNotes.FocusedRowHandle)
        If row Is Nothing Then Return
        If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Note.delete(CLng(row("NoteID")))
            RefreshMe()
        End If
    End Sub

End Class
