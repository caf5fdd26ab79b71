' Lets the user pick other users to share a saved layout with. On load, the grid is filled with
' the DataTable that UserViewExtended.getUsers returns for the current user. Ticking a row's
' checkbox or the column header's checkbox writes into that table's "chk" column. Apply joins the
' "userid" of every checked row into a comma-separated list and passes it, with the layout id
' given to the constructor, to performShareUserLayout.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports Allocate365.Library.GlobalVars
Imports Allocate365.Library
Imports Aldatec.Library
Public Class frmShareUserLayout

    ''' <summary>
    ''' Layout id received at construction; btnApply_Click sends it along with the selected users.
    ''' </summary>
    Private m_UserViewID As Integer = 0
    Sub New(UserViewID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_UserViewID = UserViewID
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' Posts the checkbox value at once, so "chk" reflects each click without leaving the cell.
        viewUser.PostEditor()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Try
            ' Closing and posting the editor first makes sure a checkbox still being edited is
            ' counted.
            viewUser.CloseEditor()
            viewUser.PostEditor()
            Dim dt As DataTable = CType(griuser.DataSource, DataTable)
            dt.AcceptChanges()
            Dim users As String = ""
            Dim dr As DataRow
            For Each dr In dt.Rows
                If CBool(dr("chk")) Then
                    ' A comma goes only before the second and later ids, so checked ids 4 and 9
                    ' give "4,9".
                    users &= IIf(users <> "", ",", "") & dr("userid").ToString
                End If
            Next

            ' With nothing checked, the dialog stays open and nothing is shared.
            If users = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select user(s) you want to share your layout.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            Else
                UserViewExtended.performShareUserLayout(Me.m_UserViewID, users)
                DevExpress.XtraEditors.XtraMessageBox.Show("Your layout was shared with selected users successfully!.", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure, including one raised while sharing, is shown here and the dialog stays
            ' open.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmShareUserLayout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        griuser.DataSource = UserViewExtended.getUsers(GlobalApp.UsUserID)
    End Sub

    Private Sub checkUnCheckAll(ByVal check As Boolean)
        ' Returns without changes if the header is toggled before the grid has data.
        If griuser.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim dt As DataTable = CType(griuser.DataSource, DataTable)

        For Each dr As DataRow In dt.Rows
            dr("chk") = check
        Next
        dt.AcceptChanges()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub GridViewColumnCheckboxHeader1_ColumnCheckedChanged(sender As Object, e As ColumnCheckedChangedEventArgs) Handles GridViewColumnCheckboxHeader1.ColumnCheckedChanged
        ' The header checkbox sets "chk" on every row to its own state.
        checkUnCheckAll(e.Checked)
    End Sub
End Class
