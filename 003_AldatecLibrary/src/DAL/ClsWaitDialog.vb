' Keeps one shared DevExpress wait dialog for the whole process: CreateWaitDialog builds it on the
' first call and afterwards only updates and re-shows it, CloseWaitDialog hides it without
' disposing it, and SetWaitDialogCaption changes its text while it exists.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Namespace DAL
Public Class ClsWaitDialog
    Inherits Form

    Private Shared dlg As WaitDialogForm = Nothing

    Private Sub New()

    End Sub

    Public Shared Sub CreateWaitDialog(ByVal caption As String, ByVal title As String)
        ' A null or empty title leaves the dialog's existing window text unchanged.
        If String.IsNullOrEmpty(title) Then
            If dlg IsNot Nothing Then
                dlg.Caption = caption
                dlg.Show()
            Else
                dlg = New WaitDialogForm(caption)
            End If
        Else
            If dlg IsNot Nothing Then
                dlg.Caption = caption
                dlg.Text = title
                dlg.Show()
            Else
                dlg = New WaitDialogForm(caption, title)
            End If
        End If
    End Sub

    Public Shared Sub CloseWaitDialog()
        If dlg IsNot Nothing Then dlg.Hide()
    End Sub

    Public Shared Sub SetWaitDialogCaption(ByVal fCaption As String)
        If dlg IsNot Nothing Then dlg.Caption = fCaption
    End Sub
End Class
End Namespace
