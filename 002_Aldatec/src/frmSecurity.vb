''' <summary>
''' The security window: the users and the groups, each list on its own page. AldatecMain finds an
''' open one by its Name, "frmSecurity".
''' </summary>
Public Class frmSecurity

    Private Sub frmSecurity_Load(sender As Object, e As EventArgs) Handles Me.Load
        ctrUsers.InitMe()
        ctrGroups.InitMe()
    End Sub

    Private Sub cmdFunctionAreas_Click(sender As Object, e As EventArgs) Handles cmdFunctionAreas.Click
        Dim frm As New frmSecurity_FuntionArea
        frm.ShowDialog()
    End Sub

End Class
