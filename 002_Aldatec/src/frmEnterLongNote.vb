' Modal dialog that collects a note up to a given length, shows a live count of remaining
' characters, and returns OK or Cancel so the caller can read the text with getNote.
Imports DevExpress.XtraEditors

Public Class frmEnterLongNote
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public Sub New(maxlenght As Integer, Optional ByVal formTitle As String = "Note", Optional defaultstring As String = "")
        InitializeComponent()
        Me.Text = formTitle
        Me.txtText.Text = defaultstring
        Me.txtText.Properties.MaxLength = maxlenght
        ' The counter starts at the limit minus the default text, so a limit of 200 with "abc"
        ' shows 197.
        Me.txtCharactersLeftDescription.Text = maxlenght - Me.txtText.Text.Length
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Returns the text whatever button closed the dialog, so callers check DialogResult first.
    ''' </summary>
    Public Function getNote() As String
        Return Me.txtText.Text
    End Function

    Private Sub txtText_EditValueChanged(sender As Object, e As EventArgs) Handles txtText.EditValueChanged
        ' Recomputed on every edit from the stored MaxLength.
        Me.txtCharactersLeftDescription.Text = CInt(Me.txtText.Properties.MaxLength - Me.txtText.Text.Length)
    End Sub
End Class
