' Supports exporting to a file: GetFileName asks the user for a save path, and after the file is
' written, OpenExportedFile offers to open it with its default program.
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Windows.Forms
Imports System.Diagnostics

Public Class ExportTo

    Shared Function GetFileName(ByVal extension As String, ByVal filter As String) As String
        Using dialog As SaveFileDialog = New SaveFileDialog()
            dialog.Filter = filter
            dialog.DefaultExt = extension

            If dialog.ShowDialog() = DialogResult.OK Then
                Return dialog.FileName
            End If
        End Using

        ' Cancelling the dialog gives String.Empty, which callers can test to skip the export.
        Return String.Empty
    End Function

    Shared Sub OpenExportedFile(ByVal fileName As String)
        If XtraMessageBox.Show("Do you want to open this file?", "Export", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        ' Any failure to launch the file is ignored, so the export still counts as done.
        Try
            Utils.OpenWithDefaultProgram(fileName)
        Catch
        End Try
    End Sub
End Class
