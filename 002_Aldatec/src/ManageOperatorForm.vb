' Lists operators filtered by supplier and supplier type, and shows attachments and a portfolio
' for the selected row. Load prepares the attachment control and fills both filter combos, but the
' grid stays empty until the filter button, or OnShown when the form was opened with default IDs,
' calls Search. Grid focus, row count and data source events all go through LoadDetail, which
' mIsLoadDetail keeps from re-entering. After a double-click edit, refreshOrAdd merges one
' refreshed row into mData instead of running the whole search again.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports La = Allocate365.Library
Imports Aldatec.Library.DAL.ManageOperator
Imports LibOperator = Aldatec.Library.DAL.ManageOperator
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository

Public Class ManageOperatorForm 

#Region "Members"
    ''' <summary>
    ''' Table bound to the grid; Nothing until the first Search. refreshOrAdd edits this same
    ''' instance, so it must stay the grid's data source.
    ''' </summary>
    Private mData As DataTable = Nothing
#End Region

#Region "Properties"
    Friend WithEvents TokenEditLabels As RepositoryItemTokenEdit = New RepositoryItemTokenEdit
    Friend WithEvents TokenEditLabelsPortfolio As DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit()

    ''' <summary>
    ''' Only the key "Optags" is ever stored, so one repository item is shared by every
    ''' SupContactTags cell.
    ''' </summary>
    Private tokenEditControlsCached As New Dictionary(Of String, RepositoryItemTokenEdit)
    Private m_supplierContactID As Integer = 0
    Private m_DefaultSupplierID As Integer = 0
    ''' <summary>
    ''' Set while LoadDetail runs, so grid events raised during a load are ignored instead of
    ''' starting a nested load.
    ''' </summary>
    Private mIsLoadDetail As Boolean = False
    ''' <summary>
    ''' LabourerID of the first selected row. Both the no-selection case and the null-row case give
    ''' 0, because Nothing converts to 0 for an Integer.
    ''' </summary>
    Private ReadOnly Property SelectedLabourerID() As Integer
        Get
            If vwOperators.GetSelectedRows.Count > 0 Then
                Dim dr As DataRow = Me.vwOperators.GetDataRow(vwOperators.GetSelectedRows(0))
                If dr Is Nothing Then Return Nothing
                Return dr("LabourerID")
            Else
                Return 0
            End If

        End Get
    End Property


    ''' <summary>
    ''' Same as SelectedLabourerID, but reads SupplierID, so 0 also means there is no selection.
    ''' </summary>
    Private ReadOnly Property SelectedSupplierID() As Integer
        Get
            If vwOperators.GetSelectedRows.Count > 0 Then
                Dim dr As DataRow = Me.vwOperators.GetDataRow(vwOperators.GetSelectedRows(0))
                If dr Is Nothing Then Return Nothing
                Return dr("SupplierID")
            Else
                Return 0
            End If

        End Get
    End Property

#End Region

#Region "Constructors"
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' OnShown uses these two values only when both are greater than 0; otherwise the form opens
    ''' with no preselection.
    ''' </summary>
    Public Sub New(ByVal DefaultContactID As Integer, ByVal DefaultSupplierID As Integer)
        InitializeComponent()
        m_supplierContactID = DefaultContactID
        m_DefaultSupplierID = DefaultSupplierID
    End Sub

#End Region

#Region "Functions"

    Private Sub LoadSuppliers()
        Try
            Dim dt As DataTable = Suppliers()
            cboSupplier.Properties.DataSource = dt
            cboSupplier.Properties.ValueMember = "SupplierID"
            cboSupplier.Properties.DisplayMember = "Name"
            ' Clearing the value after binding leaves the supplier filter empty, so the first
            ' Search passes supplierID 0.
            cboSupplier.EditValue = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Suppliers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub LoadSupplierTypes()
        Try
            cboSupplierType.Properties.DataSource = SupplierTypes()
            cboSupplierType.Properties.ValueMember = "SupplierTypeId"
            cboSupplierType.Properties.DisplayMember = "TypeName"
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Suppliers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' If no search has run, this falls back to a full Search. Otherwise it fetches the one
    ''' labourer and updates or appends that row in mData.
    ''' </summary>
    Private Sub refreshOrAdd(ByVal LabourerID As Integer)
        If mData Is Nothing Then
            Search()
            Exit Sub
        End If

        Dim dt As DataTable = LibOperator.Refresh(LabourerID)
        ' When the refresh returns no rows, mData and the grid are left as they were.
        If dt.Rows.Count > 0 Then

            Dim drUpdated As DataRow = dt.Rows(0)
            Dim drs() As DataRow = mData.Select("LabourerID=" & LabourerID)

            Dim dr As DataRow
            If drs.Length = 0 Then
                dr = mData.NewRow
            Else
                dr = drs(0)
            End If

            ' Only columns present in both tables are copied. For example, if mData has A, B and C
            ' but the refresh returns A and B, then C keeps its old value, or DBNull for a newly
            ' added row.
            For Each dc As DataColumn In mData.Columns
                If dt.Columns.Contains(dc.ColumnName) Then
                    dr(dc.ColumnName) = drUpdated(dc.ColumnName)
                End If
            Next

            If drs.Length = 0 Then
                mData.Rows.Add(dr)
            End If
            ' Marks the merged row as unchanged, so mData does not carry it as an added or
            ' modified row.
            mData.AcceptChanges()

            Dim index As Integer = vwOperators.LocateByValue("LabourerID", LabourerID)

            ' Integer.MinValue is what the code treats as "row not found"; in that case focus is
            ' left unchanged.
            If index <> Integer.MinValue Then
                vwOperators.MakeRowVisible(index) 'this will render visible
                vwOperators.FocusedRowHandle = index
                vwOperators.ExpandGroupRow(index)
            End If

        End If

    End Sub

    ''' <summary>
    ''' A combo with no value is sent as 0 for that filter. mData is then replaced and rebound,
    ''' which raises DataSourceChanged and so LoadDetail.
    ''' </summary>
    Private Sub Search()
        Try
            vwOperators.BeginDataUpdate()
            ''Search 
            Dim supplierID As Integer = 0
            If Not cboSupplier.EditValue Is Nothing Then
                supplierID = CInt(cboSupplier.EditValue)
            End If
            Dim supplierTypeID As Integer = 0
            If Not cboSupplierType.EditValue Is Nothing Then
                supplierTypeID = CInt(cboSupplierType.EditValue)
            End If
            mData = LibOperator.Search(supplierID, supplierTypeID)
            Me.griOperators.DataSource = mData

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Suppliers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' EndDataUpdate runs in Finally, so the grid leaves update mode even when the query
            ' fails.
            vwOperators.EndDataUpdate()
        End Try
    End Sub

    Private Sub LoadOperatorPortfolio(ByVal LabourerID As Integer, ByVal suplierId As Integer)
        ctrPortfolio1.Init(LabourerID, PortfolioSource.Labourers, suplierId, String.Empty)
    End Sub


    ''' <summary>
    ''' Errors are swallowed here, so a failed attachment load does not stop LoadDetail from going
    ''' on to the portfolio.
    ''' </summary>
    Private Sub LoadOperatorAttachments(ByVal LabourerID As Integer)
        Try
            FileAttachment1.LoadAttachments(LabourerID)
        Catch ex As Exception
        End Try
    End Sub


#End Region

#Region "Form Events"
    ''' <summary>
    ''' Sets up the attachment control with the global settings, the current user, the connection
    ''' and the attachment permissions, then fills the two filter combos.
    ''' </summary>
    Private Sub ManageOperatorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor

            FileAttachment1.InitMe(GlobalApp.Settings.AttachmentLocation, GlobalApp.UsUserID, Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
            FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.Labourers
            FileAttachment1.ApplySecurity2025(NewSecurity.Security.HasAddPermission("Attachments", 0), NewSecurity.Security.HasDeletePermission("Attachments", 0))

            'Load suppliers
            LoadSuppliers()
            LoadSupplierTypes()

        Catch ex As Exception
            ' The full message and stack trace go to the log; the user only sees a generic
            ' message.
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
            XtraMessageBox.Show("System error loading form!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Search()
    End Sub
#End Region

#Region "Controls Events"
    ''' <summary>
    ''' Colours the supplier Name cell by supplier type. The colour map is keyed by string, hence
    ''' CStr. A type ID of 0, or one with no map entry, keeps the default colour.
    ''' </summary>
    Private Sub vwSupplier_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles vwSupplier.RowCellStyle
        Try
            If e.Column.FieldName = "Name" Then
                Dim dr As DataRow = vwSupplier.GetDataRow(e.RowHandle)
                If dr Is Nothing Then Return
                Dim supplierTypeId As Integer = dr("SupplierTypeId")
                If supplierTypeId > 0 AndAlso GlobalApp.SupplierTypeColours.ContainsKey(CStr(supplierTypeId)) Then
                    e.Appearance.ForeColor = GlobalApp.SupplierTypeColours(CStr(supplierTypeId))
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Grid Events"

    Private Sub gvOperators_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles vwOperators.FocusedRowChanged
        LoadDetail()
    End Sub


    ''' <summary>
    ''' Attachments load before the portfolio. With no selection both receive labourer ID 0. The
    ''' flag is cleared in Finally, so a failed load does not block later ones.
    ''' </summary>
    Public Sub LoadDetail()
        If mIsLoadDetail Then Return
        Try
            mIsLoadDetail = True
            Dim labourerID As Integer = SelectedLabourerID
            LoadOperatorAttachments(labourerID)
            Dim supplierId As Integer = SelectedSupplierID
            LoadOperatorPortfolio(labourerID, supplierId)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mIsLoadDetail = False
        End Try

    End Sub

    ''' <summary>
    ''' By the time this runs, Load has bound the combos, so setting the supplier value here can
    ''' match an entry.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        If m_DefaultSupplierID > 0 AndAlso m_supplierContactID > 0 Then
            Me.ShowOperatorOutside(m_supplierContactID, m_DefaultSupplierID)
        End If
    End Sub

    ''' <summary>
    ''' Selects the supplier, clears the type filter and searches. It then scans the rows for the
    ''' given ID and, on a match, focuses that row and opens the portfolio tab; with no match the
    ''' grid keeps its default focus.
    ''' </summary>
    Private Sub ShowOperatorOutside(ByVal LabourerID As Integer, ByVal SupplierID As Integer)
        '' Contact ID is not filtered out, take only supplierID
        Me.cboSupplier.EditValue = SupplierID
        ' The type filter is cleared so that the search is restricted by supplier alone.
        Me.cboSupplierType.EditValue = Nothing
        Search()
        For i As Integer = 0 To vwOperators.RowCount - 1
            If vwOperators.GetRowCellValue(i, "LabourerID") = LabourerID Then
                Me.vwOperators.FocusedRowHandle = i
                vwOperators.MakeRowVisible(i)
                XtraTabControl1.SelectedTabPage = XtraTabPagePortfolio
                Exit For
            End If
        Next
    End Sub

    Private Sub gvOperators_RowCountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwOperators.RowCountChanged
        LoadDetail()
    End Sub

    ''' <summary>
    ''' The hit test skips double-clicks on headers or empty space. The edit dialog opens for the
    ''' focused row, and only an OK result refreshes that single row before the dialog is disposed.
    ''' </summary>
    Private Sub gvOperators_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwOperators.DoubleClick
        Dim dxMouseEventArgs As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
        Dim view As GridView = TryCast(sender, GridView)
        Dim info As GridHitInfo = view.CalcHitInfo(dxMouseEventArgs.Location)
        If info.InRow OrElse info.InRowCell Then
            Dim dr As DataRow = Me.vwOperators.GetDataRow(vwOperators.FocusedRowHandle)
            If dr Is Nothing Then Return
            Dim LabourerID As Integer = dr("LabourerID")
            Dim frmAddEdit As New frmAddEditLabourer(LabourerID)
            If frmAddEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
                refreshOrAdd(LabourerID)
            End If
            frmAddEdit.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Every token is accepted, so any text in the stored tag list can be shown.
    ''' </summary>
    Private Sub _ValidateToken(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.TokenEditValidateTokenEventArgs)
        e.IsValid = True
    End Sub

    ''' <summary>
    ''' Because the cached item is shared by all rows, its tokens are cleared and rebuilt from the
    ''' current row each time a cell asks for its editor. For example, "A,,B" gives tokens A and B,
    ''' since the empty piece is skipped.
    ''' </summary>
    Private Sub gvOperators_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles vwOperators.CustomRowCellEdit
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        If column IsNot Nothing AndAlso column.FieldName = "SupContactTags" Then
            Dim dr As DataRow = vwOperators.GetDataRow(e.RowHandle)
            If dr Is Nothing Then Return
            ' This separator is set on the template. It reaches the cached item only through
            ' Assign, so it matters only when the item is first created.
            TokenEditLabels.EditValueSeparatorChar = ","c


            Dim cacheKey As String = "Optags"
            If tokenEditControlsCached Is Nothing Then
                tokenEditControlsCached = New Dictionary(Of String, RepositoryItemTokenEdit)()
            End If

            Dim tokenEdit As RepositoryItemTokenEdit
            If Not tokenEditControlsCached.ContainsKey(cacheKey) Then
                tokenEdit = New RepositoryItemTokenEdit()
                ' The handler is attached only when the item is created, so it is not added again
                ' on later calls.
                AddHandler tokenEdit.ValidateToken, AddressOf Me._ValidateToken
                tokenEdit.Assign(TokenEditLabels)
                tokenEditControlsCached(cacheKey) = tokenEdit
            Else
                tokenEdit = tokenEditControlsCached(cacheKey)
            End If


            ' EndUpdate and EndInit are in Finally, so an error while adding tokens does not leave
            ' the item stuck in update mode.
            Try
                tokenEdit.EditMode = TokenEditMode.Manual
                tokenEdit.BeginInit()
                tokenEdit.Tokens.BeginUpdate()
                tokenEdit.Tokens.Clear()
                If Not System.DBNull.Value.Equals(dr("SupContactTags")) Then
                    Dim arrStr() As String = dr("SupContactTags").ToString.Split(","c)
                    For Each str As String In arrStr
                        If str.Length > 0 Then
                            tokenEdit.Tokens.AddToken(str, str)
                        End If
                    Next
                End If

            Finally
                tokenEdit.Tokens.EndUpdate()
                tokenEdit.EndInit()
            End Try

            e.RepositoryItem = tokenEdit
        End If
    End Sub

    Private Sub gvOperators_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwOperators.DataSourceChanged
        LoadDetail()
    End Sub
#End Region

    ''' <summary>
    ''' Shows button 1 only when a supplier type is chosen.
    ''' </summary>
    Private Sub cboSupplierType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSupplierType.EditValueChanged
        If Me.cboSupplierType.Properties.Buttons.Count < 1 Then Return
        If cboSupplierType.EditValue Is Nothing Then
            cboSupplierType.Properties.Buttons(1).Visible = False
        Else
            cboSupplierType.Properties.Buttons(1).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The button tagged 1 clears the value. That raises EditValueChanged, which hides the button
    ''' again.
    ''' </summary>
    Private Sub cboSupplierType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboSupplierType.ButtonClick
        If e.Button.Tag IsNot Nothing AndAlso e.Button.Tag = 1 Then
            cboSupplierType.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule as the supplier type combo, here guarded by a button count of at least
    ''' 2.
    ''' </summary>
    Private Sub cboSupplier_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSupplier.EditValueChanged
        If Me.cboSupplier.Properties.Buttons.Count < 2 Then Return
        If cboSupplier.EditValue Is Nothing Then
            cboSupplier.Properties.Buttons(1).Visible = False
        Else
            cboSupplier.Properties.Buttons(1).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing the supplier removes that filter, but the grid keeps its rows until the next
    ''' Search.
    ''' </summary>
    Private Sub cboSupplier_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboSupplier.ButtonClick
        If e.Button.Tag IsNot Nothing AndAlso e.Button.Tag = 1 Then
            cboSupplier.EditValue = Nothing
        End If
    End Sub
End Class
