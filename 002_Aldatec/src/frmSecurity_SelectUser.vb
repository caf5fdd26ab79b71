''' <summary>
''' Lets the user pick users to add to a security group and hands the chosen rows back to the
''' caller. On load, the grid is filled with the users available for the group ID passed to the
''' constructor. Each row has a "chk" column, and the header of that column is drawn as a checkbox.
''' A single left click on that header flips a form-level flag and applies it to the rows. Save
''' closes with OK only when at least one row is checked, and the caller then reads SelectedUser.
''' </summary>
Public Class frmSecurity_SelectUser
    Private m_GroupID As Integer = 0
    ''' <summary>
    ''' Used only as a template: its view info and painter draw the header checkbox.
    ''' </summary>
    Dim chkSelectAll As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Header checkbox state. It is flipped on each header click, drawn by the header paint handler
    ''' and copied to the rows.
    ''' </summary>
    Private m_CurrentSelectAllStatus As Boolean = False

    Public Sub New(GroupID As Integer)
        Me.InitializeComponent()
        m_GroupID = GroupID
    End Sub

    Private Sub frmSecurityGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.griGroupUser.DataSource = Library.NewSecurity.Security.AvailableUsersForGroup(CLng(m_GroupID))
    End Sub

    ''' <summary>
    ''' Paints a checkbox with the given state into r. It builds fresh view info and a painter from
    ''' chkSelectAll on each call, and disposes the graphics cache it creates.
    ''' </summary>
    Protected Sub DrawCheckBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal Checked As Boolean)
        Dim viewInfo As DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo = TryCast(chkSelectAll.CreateViewInfo(), DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo)
        Dim painter As DevExpress.XtraEditors.Drawing.CheckEditPainter = TryCast(chkSelectAll.CreatePainter(), DevExpress.XtraEditors.Drawing.CheckEditPainter)
        viewInfo.EditValue = Checked
        viewInfo.Bounds = r
        viewInfo.PaintAppearance.ForeColor = Color.Black
        viewInfo.CalcViewInfo(g)
        Dim info As New DevExpress.XtraEditors.Drawing.ControlGraphicsInfoArgs(viewInfo, New DevExpress.Utils.Drawing.GraphicsCache(g), r)
        painter.Draw(info)
        info.Cache.Dispose()
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' Commits the cell value as soon as the box is toggled, not only when the user leaves the
        ' cell.
        viewUser.PostEditor()
    End Sub

    Private Sub viewData_CustomDrawColumnHeader(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles viewUser.CustomDrawColumnHeader
        If e.Column Is Nothing OrElse e.Column.FieldName <> "chk" Then Return
        ' Clears the inner elements so the caption is not drawn. Handled then stops the default
        ' drawing, which leaves only the background and the checkbox.
        e.Info.InnerElements.Clear()
        e.Info.Appearance.ForeColor = Color.Blue
        e.Painter.DrawObject(e.Info)
        DrawCheckBox(e.Graphics, e.Bounds, m_CurrentSelectAllStatus)
        e.Handled = True
    End Sub

    Private Sub viewData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles viewUser.MouseDown
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        If e.Clicks = 1 AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Hit testing uses the current cursor position converted to grid coordinates.
            Dim pt As Point = viewUser.GridControl.PointToClient(Control.MousePosition)
            hi = Me.viewUser.CalcHitInfo(pt)
            If hi.InColumn AndAlso hi.Column.FieldName = "chk" Then
                m_CurrentSelectAllStatus = Not m_CurrentSelectAllStatus
                checkUnCheckAll(m_CurrentSelectAllStatus)
            End If
        End If
    End Sub

    Private Sub checkUnCheckAll(check As Boolean)
        If Me.griGroupUser.DataSource Is Nothing Then Return
        Dim dt As DataTable
        ' Walks the view's row handles from 0 to RowCount - 1 and sets "chk" on each underlying
        ' DataRow.
        For i As Integer = 0 To viewUser.RowCount - 1
            Dim dr As DataRow
            dr = viewUser.GetDataRow(i)
            dr("chk") = check
        Next
        dt = Me.griGroupUser.DataSource
        dt.AcceptChanges()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The pending editor value is posted before the editor is closed, so the last toggled box
        ' reaches the table before it is filtered.
        Me.viewUser.PostEditor()
        Me.viewUser.CloseEditor()
        Dim dt As DataTable
        dt = Me.griGroupUser.DataSource
        dt.AcceptChanges()
        Dim dr() As DataRow
        dr = dt.Select("chk=1")
        ' If no row is checked, a message is shown and the dialog stays open.
        If dr.Length = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select user(s) you want to add to the group", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Meant to be read after an OK result. It casts the grid's DataSource to a DataTable and
    ''' returns the rows matched by the filter chk=1.
    ''' </summary>
    Public ReadOnly Property SelectedUser() As DataRow()
        Get
            Dim dt As DataTable
            dt = Me.griGroupUser.DataSource
            Return dt.Select("chk=1")
        End Get
    End Property


End Class
