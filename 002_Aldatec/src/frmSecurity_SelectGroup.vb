' A dialog that lists the security groups available to one user in a grid with a "chk" column, and
' returns the ticked rows. The constructor stores the user ID, and Load binds the grid to the
' DataTable returned for that ID. Clicking the "chk" column header flips a shared select-all flag
' and writes it into every row. The header painter draws a check box from that same flag. Save
' closes with OK only when at least one row is ticked; the caller then reads SelectedGroups.
Imports System.Windows.Forms
Imports System.Drawing
Imports Aldatec.Library
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.Handler
Public Class frmSecurity_SelectGroup
    ''' <summary>
    ''' Passed to AvailableGroupsForUser on load, so it must be set through the constructor before
    ''' the form is shown.
    ''' </summary>
    Dim m_UserID As Integer = 0
    Dim chkSelectAll As New RepositoryItemCheckEdit
    ''' <summary>
    ''' Changes only on header clicks; ticking rows one by one leaves it as it is.
    ''' </summary>
    Dim m_CurrentSelectAllStatus As Boolean = False

    Public Sub New(ByVal UserID As Integer)
        InitializeComponent()
        m_UserID = UserID
    End Sub

    Private Sub frmSecurityGroup_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        griGroupUser.DataSource = NewSecurity.Security.AvailableGroupsForUser(m_UserID)

    End Sub

#Region "Check all Methods"
    Protected Sub DrawCheckBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal Checked As Boolean)
        ' The view info and painter come from chkSelectAll, so the header box looks like a grid
        ' check editor.
        Dim ee As CheckEditViewInfo = TryCast(chkSelectAll.CreateViewInfo(), CheckEditViewInfo)
        Dim painter As CheckEditPainter = TryCast(chkSelectAll.CreatePainter(), CheckEditPainter)
        ee.EditValue = Checked
        ee.Bounds = r
        ee.PaintAppearance.ForeColor = Color.Black
        ' Runs after the value and bounds are set, so the layout uses them.
        ee.CalcViewInfo(g)
        Dim info As New ControlGraphicsInfoArgs(ee, New DevExpress.Utils.Drawing.GraphicsCache(g), r)
        painter.Draw(info)
        ' A new GraphicsCache is built on each draw and released here.
        info.Cache.Dispose()
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' Pushes the tick into the bound row at once, without waiting for the cell to lose focus.
        viewUser.PostEditor()
    End Sub

    Private Sub viewData_CustomDrawColumnHeader(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles viewUser.CustomDrawColumnHeader
        If e.Column IsNot Nothing AndAlso e.Column.FieldName = "chk" Then
            ' Clearing the inner elements drops the caption and glyphs, so only the header
            ' background and the check box appear.
            CType(e.Info, DevExpress.Utils.Drawing.HeaderObjectInfoArgs).InnerElements.Clear()
            e.Info.Appearance.ForeColor = Color.Blue
            e.Painter.DrawObject(e.Info)
            DrawCheckBox(e.Graphics, e.Bounds, m_CurrentSelectAllStatus)
            ' Stops the default header drawing from painting over the box.
            e.Handled = True
        End If
    End Sub
    Private Sub viewData_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles viewUser.MouseDown

        If e.Clicks = 1 AndAlso e.Button = MouseButtons.Left Then
            ' Maps the cursor into grid coordinates before hit-testing the header.
            Dim pt As Point = viewUser.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = viewUser.CalcHitInfo(pt)
            If info.InColumn AndAlso info.Column.FieldName = "chk" Then
                m_CurrentSelectAllStatus = Not m_CurrentSelectAllStatus
                checkUnCheckAll(m_CurrentSelectAllStatus)
            End If
        End If

    End Sub
    Private Sub checkUnCheckAll(ByVal check As Boolean)
        If griGroupUser.DataSource Is Nothing Then Exit Sub
        Dim dtView As DataTable
        ' Walks the view's row handles 0 to RowCount-1, so only rows currently in the view are
        ' set.
        For intA As Integer = 0 To viewUser.RowCount - 1
            Dim row As DataRow = viewUser.GetDataRow(intA)
            row("chk") = check
        Next

        dtView = CType(griGroupUser.DataSource, DataTable)
        ' Commits the edits, leaving every row Unchanged.
        dtView.AcceptChanges()


    End Sub
#End Region

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        viewUser.PostEditor()
        viewUser.CloseEditor()

        Dim dt As DataTable = CType(griGroupUser.DataSource, DataTable)
        dt.AcceptChanges()

        ' Ticked booleans match "chk=1". With no match, the warning shows and the dialog stays
        ' open.
        If dt.Select("chk=1").Length = 0 Then
            XtraMessageBox.Show("Please select groups(s) you want to assign to this user", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Returns the ticked rows, or an empty array if none are ticked.
    ''' </summary>
    Public ReadOnly Property SelectedGroups As DataRow()
        Get
            Dim dt As DataTable = CType(griGroupUser.DataSource, DataTable)
            Return dt.Select("chk=1")
        End Get
    End Property
End Class
