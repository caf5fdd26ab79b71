' Stand-in for the DevExpress grid control (DevExpress.XtraGrid, not available here): a control
' that shows the rows of its DataSource (a DataTable, DataView, DataSet with DataMember, or a
' list) through the columns of its MainView, in a DataGridView. The view keeps the rows, focus
' and selection; the grid shows them and passes the user's clicks, keys and edits to the view.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)
        Public Sub AddRange(nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Public Class GridLevelTree
        Inherits GridLevelNode
    End Class

    ''' <summary>The grid element a tooltip belongs to: a cell of a row and column.</summary>
    Public Class CellToolTipInfo
        Public Sub New(rowHandle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn, [object] As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Object = [object]
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property [Object] As Object
    End Class

    Public Class GridToolTipInfo
        Public Sub New(view As BaseView, [object] As Object)
            Me.View = view
            Me.Object = [object]
        End Sub
        Public ReadOnly Property View As BaseView
        Public ReadOnly Property [Object] As Object
    End Class

    ''' <summary>
    ''' This stub never draws any navigator buttons, so Visible, Enabled and Hint are stored and
    ''' never read. The DevExpress embedded navigator draws these buttons next to its record
    ''' counter.
    ''' </summary>
    Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Hint As String = ""
    End Class

    Public Class NavigatorButtons
        Public ReadOnly Property First As New NavigatorButton()
        Public ReadOnly Property PrevPage As New NavigatorButton()
        Public ReadOnly Property Prev As New NavigatorButton()
        Public ReadOnly Property [Next] As New NavigatorButton()
        Public ReadOnly Property NextPage As New NavigatorButton()
        Public ReadOnly Property Last As New NavigatorButton()
        Public ReadOnly Property Append As New NavigatorButton()
        Public ReadOnly Property Remove As New NavigatorButton()
        Public ReadOnly Property Edit As New NavigatorButton()
        Public ReadOnly Property EndEdit As New NavigatorButton()
        Public ReadOnly Property CancelEdit As New NavigatorButton()
    End Class

    ''' <summary>The record counter under the grid: TextStringFormat gets the focused row number and the row count.</summary>
    Public Class GridEmbeddedNavigator
        Private ReadOnly _grid As GridControl
        Private _format As String = ""
        Public Sub New(grid As GridControl)
            _grid = grid
        End Sub
        Public ReadOnly Property Buttons As New NavigatorButtons()
        Public Property Margin As Padding
        Public Property Padding As Padding
        ''' <summary>
        ''' Stored and never read here: the counter text always sits in the status strip under the
        ''' table, whereas the DevExpress navigator places its text by this setting.
        ''' </summary>
        Public Property TextLocation As Object
        Public Property TextStringFormat As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = If(value, "")
                _grid.UpdateStatus()
            End Set
        End Property
    End Class

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        ''' <summary>
        ''' This stub never builds an auto-filter row, so no table row carries this handle.
        ''' DevExpress shows that row above the data rows when the view asks for it.
        ''' </summary>
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 2

        Friend ReadOnly Table As GridTable
        Private ReadOnly _findPanel As New Panel With {.Dock = DockStyle.Top, .Height = 28, .Visible = False, .Padding = New Padding(3)}
        Private ReadOnly _findBox As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly _status As New Label With {.Dock = DockStyle.Bottom, .Height = 20, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft}
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _mainView As BaseView
        Private _updateLevel As Integer
        Private _dirty As Boolean = True
        Private _refreshPosted As Boolean
        Private _syncing As Integer
        Private _findShown As Boolean
        Private _editor As DevExpress.XtraEditors.BaseEdit
        Private _editorRow As Integer
        Private _editorColumn As GridColumn
        ''' <summary>Each row's RowStyle appearance, raised once per row draw and shared by its cells.</summary>
        Private ReadOnly _rowStyles As New Dictionary(Of Integer, DevExpress.Utils.AppearanceObject)

        Public Sub New()
            Table = New GridTable(Me)
            Dim findButton As New Button With {.Dock = DockStyle.Right, .Width = 60,
                .Text = DevExpress.XtraGrid.Localization.GridLocalizer.Active.GetLocalizedString(DevExpress.XtraGrid.Localization.GridStringId.FindControlFindButton)}
            Dim clearButton As New Button With {.Dock = DockStyle.Right, .Width = 60,
                .Text = DevExpress.XtraGrid.Localization.GridLocalizer.Active.GetLocalizedString(DevExpress.XtraGrid.Localization.GridStringId.FindControlClearButton)}
            _findPanel.Controls.Add(_findBox)
            _findPanel.Controls.Add(findButton)
            _findPanel.Controls.Add(clearButton)
            AddHandler _findBox.TextChanged, Sub(s, e) If _syncing = 0 Then ApplyFindText()
            AddHandler findButton.Click, Sub(s, e) ApplyFindText()
            AddHandler clearButton.Click, Sub(s, e) _findBox.Text = ""
            AddHandler _findBox.KeyDown, Sub(s, e)
                                             If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then Table.Focus()
                                         End Sub
            Controls.Add(Table)
            Controls.Add(_findPanel)
            Controls.Add(_status)
            EmbeddedNavigator = New GridEmbeddedNavigator(Me)
            Size = New Size(400, 200)
        End Sub

        Public ReadOnly Property ViewCollection As New ViewCollection()
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection()
        ''' <summary>
        ''' Levels added here are kept but never shown: the table lists only the main view's rows
        ''' and has no master-detail expansion, unlike the DevExpress grid, which opens detail views
        ''' from its level tree.
        ''' </summary>
        Public ReadOnly Property LevelTree As New GridLevelTree()
        Public ReadOnly Property EmbeddedNavigator As GridEmbeddedNavigator
        ''' <summary>
        ''' Stored and never read in this stub; the grid shows no menus of its own.
        ''' </summary>
        Public Property MenuManager As Object
        Private _toolTipController As DevExpress.Utils.ToolTipController

        ''' <summary>Shows the tooltips its GetActiveObjectInfo handlers give for points of this grid.</summary>
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
            Get
                Return _toolTipController
            End Get
            Set(value As DevExpress.Utils.ToolTipController)
                _toolTipController = value
                If value IsNot Nothing Then value.AttachControl(Me)
            End Set
        End Property
        ''' <summary>
        ''' Stored and never read, since no detail views are shown here.
        ''' </summary>
        Public Property ShowOnlyPredefinedDetails As Boolean
        ''' <summary>
        ''' Never read in this stub: the table keeps the system colours, where DevExpress paints the
        ''' grid in the look and feel or skin set here.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()

        Private _useNavigator As Boolean
        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return _useNavigator
            End Get
            Set(value As Boolean)
                _useNavigator = value
                UpdateStatus()
            End Set
        End Property

        ''' <summary>The data shown: a DataTable, DataView, DataSet (with DataMember), BindingSource or list.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If value Is _dataSource AndAlso value IsNot Nothing Then Return
                _dataSource = value
                If _mainView Is Nothing AndAlso value IsNot Nothing Then MainView = New GridView()
                If _mainView IsNot Nothing Then _mainView.OnDataSourceChanged()
                RequestRefresh()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                If _mainView IsNot Nothing AndAlso _dataSource IsNot Nothing Then _mainView.OnDataSourceChanged()
            End Set
        End Property

        ''' <summary>The view the grid shows.</summary>
        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView Is value Then Return
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    If value.GridControl IsNot Me Then
                        value.GridControl = Me
                    ElseIf _dataSource IsNot Nothing Then
                        value.OnDataSourceChanged()
                    End If
                End If
                RequestRefresh()
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _updateLevel += 1
        End Sub

        Public Sub EndUpdate()
            If _updateLevel > 0 Then _updateLevel -= 1
            If _updateLevel = 0 Then RequestRefresh()
        End Sub

        ''' <summary>Reads the data source again.</summary>
        Public Sub RefreshDataSource()
            If _mainView IsNot Nothing Then _mainView.RefreshData()
        End Sub

        Public Sub ForceInitialize()
            If _dirty AndAlso _updateLevel = 0 Then RefreshPresentation()
        End Sub

        Public Overrides Property AllowDrop As Boolean
            Get
                Return MyBase.AllowDrop
            End Get
            Set(value As Boolean)
                MyBase.AllowDrop = value
                Table.AllowDrop = value
            End Set
        End Property

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

#Region "Presentation"
        ''' <summary>Shows the view again once the current code has run.</summary>
        Friend Sub RequestRefresh()
            _dirty = True
            If _updateLevel > 0 OrElse _refreshPosted OrElse IsDisposed Then Return
            If IsHandleCreated Then
                _refreshPosted = True
                BeginInvoke(New MethodInvoker(AddressOf PostedRefresh))
            End If
        End Sub

        Private Sub PostedRefresh()
            _refreshPosted = False
            If _dirty AndAlso Not IsDisposed Then RefreshPresentation()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _dirty AndAlso _updateLevel = 0 Then RefreshPresentation()
        End Sub

        Private Sub EnsurePresentation()
            If _dirty AndAlso _updateLevel = 0 Then RefreshPresentation()
        End Sub

        Friend Shared Function IsCheckItem(item As DevExpress.XtraEditors.Repository.RepositoryItem) As Boolean
            Return TypeOf item Is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        End Function

        ''' <summary>A column shows check boxes for a check-edit ColumnEdit, or for Boolean values without one.</summary>
        Private Function IsCheckColumn(v As ColumnView, c As GridColumn) As Boolean
            If c.ColumnEdit IsNot Nothing Then Return IsCheckItem(c.ColumnEdit)
            Dim t = v.GetColumnType(c.FieldName)
            Return t IsNot Nothing AndAlso (t Is GetType(Boolean) OrElse t Is GetType(Boolean?))
        End Function

        Private Function CellValue(v As ColumnView, h As Integer, c As GridColumn, check As Boolean) As Object
            If Not check Then Return v.GetRowCellDisplayText(h, c)
            Dim o = v.GetRowCellValue(h, c)
            If o Is Nothing OrElse IsDBNull(o) Then Return False
            If TypeOf o Is Boolean Then Return o
            If TypeOf o Is String Then Return String.Equals(CStr(o), "true", StringComparison.OrdinalIgnoreCase) OrElse CStr(o) = "1"
            Return Convert.ToDecimal(o) <> 0
        End Function

        Private ReadOnly Property ShowsNewItemRow As Boolean
            Get
                Dim gv = TryCast(_mainView, GridView)
                Return gv IsNot Nothing AndAlso gv.OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso gv.OptionsBehavior.Editable AndAlso
                    Not gv.OptionsBehavior.ReadOnly AndAlso gv.OptionsBehavior.AllowAddRows <> DevExpress.Utils.DefaultBoolean.False AndAlso
                    TypeOf gv.DataSource Is IBindingList AndAlso DirectCast(gv.DataSource, IBindingList).AllowNew
            End Get
        End Property

        ''' <summary>Fills the table with the view's visible columns and rows.</summary>
        Friend Sub RefreshPresentation()
            _dirty = False
            _rowStyles.Clear()
            EndCellEdit(False)
            _syncing += 1
            Try
                Table.SuspendLayout()
                Table.Rows.Clear()
                Table.Columns.Clear()
                Dim v = View
                If v IsNot Nothing Then
                    Dim gv = TryCast(v, GridView)
                    Dim autoWidth = gv Is Nothing OrElse gv.OptionsView.ColumnAutoWidth
                    For Each c In v.VisibleColumnsList
                        Dim check = IsCheckColumn(v, c)
                        ' Each column shows plain text or a check box only. A repository item's
                        ' editor appears only while its cell is being edited, whereas DevExpress
                        ' draws every cell in the look of its in-place editor, with buttons and
                        ' images.
                        Dim dc As DataGridViewColumn = If(check, New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
                        dc.HeaderText = If(c.OptionsColumn.ShowCaption, c.GetCaption(), "")
                        dc.Tag = c
                        dc.ToolTipText = c.ToolTip
                        dc.MinimumWidth = Math.Max(2, c.MinWidth)
                        dc.Width = Math.Max(dc.MinimumWidth, c.Width)
                        If autoWidth Then dc.FillWeight = Math.Max(1, Math.Min(c.Width, 1000))
                        ' A fixed-width column keeps its width; the others share what is left.
                        If autoWidth AndAlso c.OptionsColumn.FixedWidth Then dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        dc.SortMode = DataGridViewColumnSortMode.Programmatic
                        ' A ReadOnly column still opens its editor, read-only; check boxes stay as they are.
                        dc.ReadOnly = Not v.CanShowEditor(0, c) OrElse (check AndAlso Not v.CanEditCell(0, c))
                        dc.Resizable = If(c.OptionsColumn.FixedWidth OrElse Not c.OptionsColumn.AllowSize, DataGridViewTriState.False, DataGridViewTriState.True)
                        ' A grouped column shows only in its group rows, unless ShowGroupedColumns (banded views keep it).
                        dc.Visible = gv Is Nothing OrElse gv.OptionsView.ShowGroupedColumns OrElse TypeOf gv Is DevExpress.XtraGrid.Views.BandedGrid.BandedGridView OrElse c.GroupIndex < 0
                        Select Case c.AppearanceCell.TextOptions.HAlignment
                            Case DevExpress.Utils.HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Case DevExpress.Utils.HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End Select
                        If c.AppearanceCell.Options.UseBackColor Then dc.DefaultCellStyle.BackColor = c.AppearanceCell.BackColor
                        If c.AppearanceCell.Options.UseForeColor Then dc.DefaultCellStyle.ForeColor = c.AppearanceCell.ForeColor
                        If c.AppearanceCell.Options.UseFont Then dc.DefaultCellStyle.Font = c.AppearanceCell.Font
                        Table.Columns.Add(dc)
                        If c.SortOrder <> DevExpress.Data.ColumnSortOrder.None Then
                            dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
                        End If
                    Next
                    Table.AutoSizeColumnsMode = If(autoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                    ' Filled columns need no horizontal bar; with one, rows that just fill the height would show and hide the bars for ever.
                    Table.ScrollBars = If(autoWidth, ScrollBars.Vertical, ScrollBars.Both)
                    Table.MultiSelect = v.OptionsSelection.MultiSelect
                    If gv IsNot Nothing Then
                        Table.ColumnHeadersVisible = gv.OptionsView.ShowColumnHeaders
                        Table.RowHeadersVisible = gv.OptionsView.ShowIndicator
                        Table.AllowUserToOrderColumns = gv.OptionsCustomization.AllowColumnMoving
                        If gv.OptionsView.RowAutoHeight Then Table.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                        If gv.Appearance.HeaderPanel.Options.UseFont Then Table.ColumnHeadersDefaultCellStyle.Font = gv.Appearance.HeaderPanel.Font
                    End If
                    If Table.Columns.Count > 0 Then
                        Dim checks = v.VisibleColumnsList.Select(Function(c) IsCheckColumn(v, c)).ToArray()
                        Dim rows As New List(Of DataGridViewRow)
                        For Each h In Enumerable.Range(0, v.RowCount).Select(Function(k) v.GetVisibleRowHandle(k))
                            Dim r As New DataGridViewRow With {.Tag = h, .ReadOnly = h < 0}
                            r.CreateCells(Table)
                            For i = 0 To checks.Length - 1
                                r.Cells(i).Value = CellValue(v, h, v.VisibleColumnsList(i), checks(i))
                            Next
                            rows.Add(r)
                        Next
                        If ShowsNewItemRow Then
                            Dim r As New DataGridViewRow With {.Tag = NewItemRowHandle}
                            r.CreateCells(Table)
                            rows.Add(r)
                        End If
                        Table.Rows.AddRange(rows.ToArray())
                    End If
                End If
                Table.ResumeLayout()
                ShowFocusCore()
                UpdateFindPanel()
                UpdateStatus()
            Finally
                _syncing -= 1
            End Try
        End Sub

        ''' <summary>Shows a row's values again after one changed.</summary>
        Friend Sub RefreshRow(h As Integer)
            Dim v = View
            Dim ri = RowIndexOf(h)
            If _dirty OrElse v Is Nothing OrElse h < 0 OrElse ri < 0 OrElse ri >= Table.Rows.Count Then Return
            _rowStyles.Remove(h)
            _syncing += 1
            Try
                For i = 0 To Math.Min(Table.Columns.Count, v.VisibleColumnsList.Count) - 1
                    Dim c = v.VisibleColumnsList(i)
                    Table.Rows(ri).Cells(i).Value = CellValue(v, h, c, TypeOf Table.Columns(i) Is DataGridViewCheckBoxColumn)
                Next
            Finally
                _syncing -= 1
            End Try
            UpdateStatus()
        End Sub

        Friend Sub ShowFocus()
            If _dirty Then Return
            _syncing += 1
            Try
                ShowFocusCore()
            Finally
                _syncing -= 1
            End Try
        End Sub

        Private Sub ShowFocusCore()
            Dim v = View
            If v Is Nothing OrElse Table.Columns.Count = 0 Then Return
            Dim h = RowIndexOf(v.FocusedRowHandle)
            If h >= 0 AndAlso h < Table.Rows.Count Then
                Dim ci = If(v.FocusedColumn Is Nothing, -1, v.VisibleColumnsList.IndexOf(v.FocusedColumn))
                If ci < 0 AndAlso Table.CurrentCell IsNot Nothing Then ci = Table.CurrentCell.ColumnIndex
                ci = Math.Max(0, Math.Min(ci, Table.Columns.Count - 1))
                If Not Table.Columns(ci).Visible Then ci = Table.Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible).Select(Function(x) x.Index).DefaultIfEmpty(ci).First()
                Try
                    If Table.CurrentCell Is Nothing OrElse Table.CurrentCell.RowIndex <> h OrElse Table.CurrentCell.ColumnIndex <> ci Then Table.CurrentCell = Table(ci, h)
                Catch ex As InvalidOperationException
                End Try
            Else
                Try
                    Table.CurrentCell = Nothing
                Catch ex As InvalidOperationException
                End Try
            End If
            ShowSelectionCore()
            UpdateStatus()
        End Sub

        Friend Sub ShowSelection()
            If _dirty Then Return
            _syncing += 1
            Try
                ShowSelectionCore()
            Finally
                _syncing -= 1
            End Try
        End Sub

        Private Sub ShowSelectionCore()
            Dim v = View
            If v Is Nothing Then Return
            Dim sel As New HashSet(Of Integer)(v.GetSelectedRows())
            For Each r As DataGridViewRow In Table.Rows
                Dim s = sel.Contains(CInt(r.Tag))
                If r.Selected <> s Then r.Selected = s
            Next
        End Sub

        Friend Sub MakeRowVisible(h As Integer)
            EnsurePresentation()
            h = RowIndexOf(h)
            If h < 0 OrElse h >= Table.Rows.Count OrElse Table.Rows(h).Displayed Then Return
            Try
                Table.FirstDisplayedScrollingRowIndex = h
            Catch ex As InvalidOperationException
            End Try
        End Sub

        ''' <summary>Takes the column order and widths the user set in the table back into the view.</summary>
        Friend Sub ReadBackColumns()
            Dim v = View
            If v Is Nothing OrElse _dirty Then Return
            Dim cols = Table.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) TryCast(c.Tag, GridColumn)).ToList()
            If cols.Any(Function(c) c Is Nothing) OrElse cols.Count <> v.VisibleColumnsList.Count Then Return
            v.VisibleColumnsList.Clear()
            v.VisibleColumnsList.AddRange(cols)
        End Sub

        Friend Sub UpdateStatus()
            Dim v = View
            Dim parts As New List(Of String)
            If _useNavigator AndAlso v IsNot Nothing Then
                Dim fmt = EmbeddedNavigator.TextStringFormat
                If fmt = "" Then fmt = DevExpress.XtraGrid.Localization.GridLocalizer.Active.GetLocalizedString(DevExpress.XtraGrid.Localization.GridStringId.NavigatorTextStringFormat)
                parts.Add(String.Format(fmt, Math.Max(v.FocusedRowHandle, -1) + 1, v.DataRowCount))
            End If
            Dim gv = TryCast(_mainView, GridView)
            ' Footer summaries are joined as "Caption: value" into the one-line status strip under
            ' the table, not drawn in footer cells under their columns as the DevExpress grid
            ' does.
            If gv IsNot Nothing AndAlso gv.OptionsView.ShowFooter Then
                For Each c In gv.VisibleColumnsList
                    For Each s In c.Summary
                        If s.SummaryType <> DevExpress.Data.SummaryItemType.None Then parts.Add(c.GetCaption() & ": " & s.GetDisplayText(s.Calculate(gv)))
                    Next
                Next
            End If
            _status.Text = String.Join("     ", parts)
            _status.Padding = If(_useNavigator, EmbeddedNavigator.Padding, Padding.Empty)
            _status.Visible = parts.Count > 0
        End Sub
#End Region

#Region "Find panel"
        Private Sub UpdateFindPanel()
            Dim v = View
            _findPanel.Visible = v IsNot Nothing AndAlso (_findShown OrElse v.OptionsFind.AlwaysVisible OrElse v.FindFilterText <> "")
            If v IsNot Nothing AndAlso _findBox.Text <> v.FindFilterText Then _findBox.Text = v.FindFilterText
        End Sub

        Private Sub ApplyFindText()
            If View IsNot Nothing Then View.FindFilterText = _findBox.Text
        End Sub

        Friend Sub ShowFindText(text As String)
            _syncing += 1
            Try
                If _findBox.Text <> text Then _findBox.Text = text
            Finally
                _syncing -= 1
            End Try
        End Sub

        Friend Sub ShowFindPanel(show As Boolean)
            _findShown = show
            UpdateFindPanel()
            If show Then _findBox.Focus()
        End Sub
#End Region

#Region "Hit testing"
        ''' <summary>What lies at a point of the grid's client area.</summary>
        Friend Function CalcHitInfo(pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            EnsurePresentation()
            Dim hi As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo(pt)
            If _findPanel.Visible AndAlso _findPanel.Bounds.Contains(pt) Then
                hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.FindPanel
                Return hi
            End If
            If Not Table.Bounds.Contains(pt) Then Return hi
            Dim t = Table.HitTest(pt.X - Table.Left, pt.Y - Table.Top)
            If t.ColumnIndex >= 0 Then hi.Column = TryCast(Table.Columns(t.ColumnIndex).Tag, GridColumn)
            If t.RowIndex >= 0 Then hi.RowHandle = RowHandleOf(t.RowIndex)
            Select Case t.Type
                Case DataGridViewHitTestType.Cell : hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader : hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader : hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column
                Case DataGridViewHitTestType.TopLeftHeader : hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnPanel
                Case Else
                    hi.HitTest = If(Table.ColumnHeadersVisible AndAlso pt.Y - Table.Top < Table.ColumnHeadersHeight,
                                    DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnPanel,
                                    DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.EmptyRow)
            End Select
            Return hi
        End Function
#End Region

#Region "Editing"
        ''' <summary>Opens the cell's editor: its repository item's editor over the cell, else the table's own.</summary>
        Friend Sub BeginCellEdit(h As Integer, c As GridColumn)
            Dim v = View
            EnsurePresentation()
            If v Is Nothing OrElse Not v.IsDataRow(h) Then Return
            If c Is Nothing Then c = v.VisibleColumnsList.FirstOrDefault(Function(x) v.CanEditCell(h, x))
            Dim ci = v.VisibleColumnsList.IndexOf(c)
            If ci < 0 OrElse ci >= Table.Columns.Count OrElse Not v.CanShowEditor(h, c) Then Return
            If Not ShowItemEditor(v, h, c) Then
                Table.CurrentCell = Table(ci, RowIndexOf(h))
                Table.BeginEdit(True)
            End If
        End Sub

        ''' <summary>Puts the editor of the cell's repository item over the cell. False when the table edits it itself.</summary>
        Private Function ShowItemEditor(v As ColumnView, h As Integer, c As GridColumn) As Boolean
            Dim item = v.GetRowCellRepositoryItem(h, c)
            If item Is Nothing OrElse IsCheckItem(item) Then Return False
            If Not v.RaiseShowingEditor() Then Return True
            Dim ed = item.CreateEditor()
            If ed Is Nothing OrElse ed.GetType() Is GetType(DevExpress.XtraEditors.BaseEdit) Then Return False
            If Not v.CanEditCell(h, c) Then ed.Properties.ReadOnly = True
            EndCellEdit(True)
            Dim ci = v.VisibleColumnsList.IndexOf(c)
            ed.Bounds = Table.GetCellDisplayRectangle(ci, RowIndexOf(h), False)
            ed.EditValue = v.GetRowCellValue(h, c)
            _editor = ed
            _editorRow = h
            _editorColumn = c
            AddHandler ed.KeyDown, AddressOf EditorKeyDown
            AddHandler ed.EditValueChanged, AddressOf EditorValueChanged
            Table.Controls.Add(ed)
            ed.Focus()
            v.SetActiveEditor(ed)
            Return True
        End Function

        ''' <summary>A value chosen in the editor goes into the cell at once, so it is kept when the form is saved.</summary>
        Private Sub EditorValueChanged(sender As Object, e As EventArgs)
            If sender Is _editor Then PostEdit()
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                EndCellEdit(True)
                Table.Focus()
            ElseIf e.KeyCode = Keys.Escape Then
                EndCellEdit(False)
                Table.Focus()
            End If
        End Sub

        ''' <summary>Writes the open editor's value into its cell.</summary>
        Friend Sub PostEdit()
            Dim v = View
            If v Is Nothing Then Return
            If _editor IsNot Nothing Then
                If _editor.Properties.ReadOnly Then Return
                If Not Object.Equals(v.GetRowCellValue(_editorRow, _editorColumn), _editor.EditValue) Then v.SetRowCellValue(_editorRow, _editorColumn, _editor.EditValue)
            ElseIf Table.IsCurrentCellInEditMode Then
                Table.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Friend Sub CommitEdit()
            PostEdit()
        End Sub

        Friend Sub EndCellEdit(post As Boolean)
            If _editor IsNot Nothing Then
                If post Then PostEdit()
                Dim ed = _editor
                _editor = Nothing
                RemoveHandler ed.KeyDown, AddressOf EditorKeyDown
                RemoveHandler ed.EditValueChanged, AddressOf EditorValueChanged
                Table.Controls.Remove(ed)
                ed.Dispose()
                Dim v = View
                If v IsNot Nothing Then v.SetActiveEditor(Nothing)
            ElseIf Table.IsCurrentCellInEditMode Then
                If post Then Table.EndEdit() Else Table.CancelEdit()
            End If
        End Sub

        ''' <summary>Adds a data row for the new-item row the user starts typing in, and edits it.</summary>
        Private Sub AddRowFromNewItemRow(columnIndex As Integer)
            Dim v = View
            If v Is Nothing Then Return
            v.AddNewRow()
            RefreshPresentation()
            Dim h = v.FocusedRowHandle
            If h >= 0 AndAlso RowIndexOf(h) >= 0 AndAlso columnIndex < Table.Columns.Count Then
                Table.CurrentCell = Table(columnIndex, RowIndexOf(h))
                BeginCellEdit(h, TryCast(Table.Columns(columnIndex).Tag, GridColumn))
            End If
        End Sub
#End Region

#Region "Table events"
        ''' <summary>The row handle a table row shows (kept in its Tag).</summary>
        Private Function RowHandleOf(rowIndex As Integer) As Integer
            If rowIndex < 0 OrElse rowIndex >= Table.Rows.Count Then Return InvalidRowHandle
            Return CInt(Table.Rows(rowIndex).Tag)
        End Function

        ''' <summary>The table row that shows a row handle, or -1 (a row in a collapsed group).</summary>
        Private Function RowIndexOf(h As Integer) As Integer
            If h = NewItemRowHandle Then Return Table.Rows.Count - 1
            Return If(View Is Nothing, -1, View.GetVisibleIndex(h))
        End Function

        Friend Sub TableCurrentCellChanged()
            If _syncing > 0 Then Return
            EndCellEdit(True)
            Dim v = View
            If v Is Nothing OrElse Table.CurrentCell Is Nothing Then Return
            v.SetFocusedColumnFromGrid(TryCast(Table.Columns(Table.CurrentCell.ColumnIndex).Tag, GridColumn))
            v.SetFocusedRowHandleCore(RowHandleOf(Table.CurrentCell.RowIndex), False)
            UpdateStatus()
        End Sub

        Friend Sub TableSelectionChanged()
            If _syncing > 0 OrElse View Is Nothing Then Return
            View.SetSelectionFromGrid(Table.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Tag)).Where(Function(h) h >= 0))
        End Sub

        Friend Sub TableHeaderClick(e As DataGridViewCellMouseEventArgs)
            Dim v = View
            Dim gv = TryCast(v, GridView)
            If v Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse c.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False Then Return
            If gv IsNot Nothing AndAlso Not gv.OptionsCustomization.AllowSort AndAlso c.OptionsColumn.AllowSort <> DevExpress.Utils.DefaultBoolean.True Then Return
            Dim order = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            v.BeginUpdate()
            Try
                ' With Ctrl held, the other sorted columns are kept and this column's order is
                ' toggled, so Ctrl+click adds a column to the sort. In DevExpress, Shift+click
                ' adds a column to the sort and Ctrl+click clears the column's sort.
                If (ModifierKeys And Keys.Control) = 0 Then
                    For i = v.SortInfo.Count - 1 To v.GroupCountCore Step -1
                        If v.SortInfo(i).Column IsNot c Then v.SortInfo.RemoveAt(i)
                    Next
                End If
                c.SortOrder = order
            Finally
                v.EndUpdate()
            End Try
        End Sub

        Friend Sub TableColumnWidthChanged(e As DataGridViewColumnEventArgs)
            If _syncing > 0 Then Return
            Dim c = TryCast(e.Column.Tag, GridColumn)
            If c IsNot Nothing AndAlso Table.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None Then c.SetWidthFromGrid(e.Column.Width)
        End Sub

        Friend Sub TableCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            If _syncing > 0 Then Return
            Dim v = View
            If v Is Nothing Then Return
            If RowHandleOf(e.RowIndex) = NewItemRowHandle Then
                e.Cancel = True
                Dim ci = e.ColumnIndex
                BeginInvoke(New MethodInvoker(Sub() AddRowFromNewItemRow(ci)))
                Return
            End If
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            If ShowItemEditor(v, RowHandleOf(e.RowIndex), c) Then
                e.Cancel = True
            ElseIf Not v.RaiseShowingEditor() Then
                e.Cancel = True
            End If
        End Sub

        Friend Sub TableEditingControlShowing()
            Dim v = View
            If v Is Nothing Then Return
            ' The table's own text box opens read-only in a ReadOnly column.
            Dim box = TryCast(Table.EditingControl, TextBoxBase)
            If box IsNot Nothing Then box.ReadOnly = Not v.CanEditCell(RowHandleOf(Table.CurrentCell.RowIndex), TryCast(Table.Columns(Table.CurrentCell.ColumnIndex).Tag, GridColumn))
            v.RaiseShownEditor()
        End Sub

        Friend Sub TableCellValueChanged(e As DataGridViewCellEventArgs)
            If _syncing > 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim v = View
            Dim h = RowHandleOf(e.RowIndex)
            If v Is Nothing OrElse h < 0 Then Return
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim value = Table(e.ColumnIndex, e.RowIndex).Value
            If TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                Dim t = v.GetColumnType(c.FieldName)
                Dim b = value IsNot Nothing AndAlso CBool(value)
                Dim u = If(t Is Nothing, Nothing, If(Nullable.GetUnderlyingType(t), t))
                If u IsNot Nothing AndAlso u IsNot GetType(Boolean) AndAlso u IsNot GetType(Object) AndAlso u IsNot GetType(String) Then value = If(b, 1, 0) Else value = b
            End If
            v.SetRowCellValue(h, c, value)
        End Sub

        Friend Sub TableCellFormatting(e As DataGridViewCellFormattingEventArgs)
            Dim gv = TryCast(_mainView, GridView)
            If gv Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse _dirty Then Return
            Dim h = RowHandleOf(e.RowIndex)
            If h < 0 Then Return
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim r As DevExpress.Utils.AppearanceObject = Nothing
            If Not _rowStyles.TryGetValue(h, r) Then
                r = New DevExpress.Utils.AppearanceObject()
                gv.RaiseRowStyle(h, r)
                _rowStyles(h) = r
            End If
            Dim a As New DevExpress.Utils.AppearanceObject()
            If r.Options.UseBackColor Then a.BackColor = r.BackColor
            If r.Options.UseForeColor Then a.ForeColor = r.ForeColor
            If r.Options.UseFont Then a.Font = r.Font
            gv.RaiseRowCellStyle(h, c, a)
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.ForeColor
            If a.Options.UseFont Then e.CellStyle.Font = a.Font
        End Sub

        Friend Sub TableCellPainting(e As DataGridViewCellPaintingEventArgs)
            Dim gv = TryCast(_mainView, GridView)
            If gv Is Nothing OrElse e.ColumnIndex < 0 OrElse _dirty Then Return
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            If e.RowIndex = -1 Then
                Dim info As New DevExpress.Utils.Drawing.HeaderObjectInfoArgs With {.Graphics = e.Graphics, .Bounds = e.CellBounds,
                    .Cache = New DevExpress.Utils.Drawing.GraphicsCache(e.Graphics), .Caption = Table.Columns(e.ColumnIndex).HeaderText}
                info.InnerElements.Add(New DevExpress.Utils.Drawing.DrawElementInfo())
                info.Appearance.Assign(c.AppearanceHeader)
                Dim hd As New ColumnHeaderCustomDrawEventArgs(e.Graphics, c, info)
                gv.RaiseCustomDrawColumnHeader(hd)
                e.Handled = hd.Handled
                Return
            End If
            Dim h = RowHandleOf(e.RowIndex)
            If h < 0 Then Return
            Dim a As New DevExpress.Utils.AppearanceObject()
            If Not e.CellStyle.BackColor.IsEmpty Then a.BackColor = e.CellStyle.BackColor
            a.Options.UseBackColor = False
            Dim d As New RowCellCustomDrawEventArgs(New DevExpress.Utils.Drawing.GraphicsCache(e.Graphics), h, c, e.CellBounds, a,
                                                    gv.GetRowCellValue(h, c), Convert.ToString(e.FormattedValue))
            gv.RaiseCustomDrawCell(d)
            If d.Handled Then
                e.Handled = True
                Return
            End If
            Dim cell = DirectCast(d.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
            If a.Options.UseBackColor Then e.CellStyle.BackColor = a.BackColor
            If cell.CellValueRect <> cell.Bounds AndAlso TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.SelectionBackground)
                Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
                TextRenderer.DrawText(e.Graphics, d.DisplayText, e.CellStyle.Font, cell.CellValueRect,
                                      If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor),
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                e.Handled = True
            End If
        End Sub

        Friend Sub TableRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            _rowStyles.Remove(RowHandleOf(e.RowIndex))
        End Sub

        ''' <summary>Draws a group row as its text across the row, highlighted when focused.</summary>
        Friend Sub TableRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            Dim gv = TryCast(_mainView, GridView)
            Dim h = RowHandleOf(e.RowIndex)
            If gv Is Nothing OrElse _dirty OrElse Not gv.IsGroupRow(h) Then Return
            ' A group row is drawn as a flat band with its text only, with no expand button, so
            ' only a double-click or code expands or collapses it. DevExpress draws an
            ' expand/collapse button on each group row.
            Dim r = Rectangle.FromLTRB(e.RowBounds.Left + If(Table.RowHeadersVisible, Table.RowHeadersWidth, 0), e.RowBounds.Top, e.RowBounds.Right, e.RowBounds.Bottom - 1)
            Dim focused = h = gv.FocusedRowHandle
            e.Graphics.FillRectangle(If(focused, SystemBrushes.Highlight, SystemBrushes.Control), r)
            TextRenderer.DrawText(e.Graphics, gv.GetGroupRowText(h), Table.Font, r, If(focused, SystemColors.HighlightText, SystemColors.ControlText),
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub

        Private Function MouseArgsOf(e As MouseEventArgs) As DevExpress.Utils.DXMouseEventArgs
            Return New DevExpress.Utils.DXMouseEventArgs(e.Button, e.Clicks, e.X + Table.Left, e.Y + Table.Top, e.Delta)
        End Function

        Friend Sub TableMouseDown(e As MouseEventArgs)
            Dim a = MouseArgsOf(e)
            OnMouseDown(a)
            If _mainView IsNot Nothing Then _mainView.RaiseMouseDown(a)
        End Sub

        Friend Sub TableMouseUp(e As MouseEventArgs)
            Dim a = MouseArgsOf(e)
            OnMouseUp(a)
            If _mainView IsNot Nothing Then _mainView.RaiseMouseUp(a)
        End Sub

        Friend Sub TableMouseMove(e As MouseEventArgs)
            Dim a = MouseArgsOf(e)
            OnMouseMove(a)
            If _mainView IsNot Nothing Then _mainView.RaiseMouseMove(a)
        End Sub

        Friend Sub TableClick(e As EventArgs)
            Dim m = TryCast(e, MouseEventArgs)
            Dim a As EventArgs = If(m Is Nothing, e, MouseArgsOf(m))
            OnClick(a)
            If _mainView IsNot Nothing Then _mainView.RaiseClick(a)
        End Sub

        Friend Sub TableDoubleClick(e As EventArgs)
            Dim m = TryCast(e, MouseEventArgs)
            Dim p = PointToClient(MousePosition)
            Dim a As EventArgs = If(m Is Nothing, New DevExpress.Utils.DXMouseEventArgs(MouseButtons.Left, 2, p.X, p.Y, 0), MouseArgsOf(m))
            ' A double-click on a group row expands or collapses it.
            Dim gv = TryCast(_mainView, GridView)
            If gv IsNot Nothing AndAlso gv.IsGroupRow(gv.FocusedRowHandle) Then gv.SetRowExpanded(gv.FocusedRowHandle, Not gv.GetRowExpanded(gv.FocusedRowHandle))
            OnDoubleClick(a)
            If _mainView IsNot Nothing Then _mainView.RaiseDoubleClick(a)
        End Sub

        Friend Sub TableKeyDown(e As KeyEventArgs)
            If e.Control AndAlso e.KeyCode = Keys.F AndAlso View IsNot Nothing AndAlso View.OptionsFind.AllowFindPanel Then
                ShowFindPanel(True)
                e.Handled = True
                Return
            End If
            If _mainView IsNot Nothing Then _mainView.RaiseKeyDown(e)
            If Not e.Handled Then OnKeyDown(e)
        End Sub

        Friend Sub TableKeyUp(e As KeyEventArgs)
            If _mainView IsNot Nothing Then _mainView.RaiseKeyUp(e)
            If Not e.Handled Then OnKeyUp(e)
        End Sub

        Friend Sub TableKeyPress(e As KeyPressEventArgs)
            If _mainView IsNot Nothing Then _mainView.RaiseKeyPress(e)
            If Not e.Handled Then OnKeyPress(e)
        End Sub

        Friend Sub TableDrag(kind As Integer, e As DragEventArgs)
            Select Case kind
                Case 0 : OnDragEnter(e)
                Case 1 : OnDragOver(e)
                Case 2 : OnDragDrop(e)
            End Select
        End Sub

        ''' <summary>The table moves to its first cell when its handle is made; the view's focus is shown again after.</summary>
        Friend Sub TableHandleCreating(done As Boolean)
            If Not done Then
                _syncing += 1
                Return
            End If
            _syncing -= 1
            ShowFocus()
        End Sub

#End Region

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Table.Focus()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each v In ViewCollection
                    If v.GridControl Is Me Then v.DetachGrid()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The DataGridView inside a GridControl; it passes what the user does to the grid.</summary>
    Friend Class GridTable
        Inherits DataGridView

        Private ReadOnly _grid As GridControl

        Public Sub New(grid As GridControl)
            _grid = grid
            Dock = DockStyle.Fill
            DoubleBuffered = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            RowHeadersWidth = 24
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            StandardTab = True
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            _grid.TableHandleCreating(False)
            Try
                MyBase.OnHandleCreated(e)
            Finally
                _grid.TableHandleCreating(True)
            End Try
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            _grid.TableCurrentCellChanged()
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            _grid.TableSelectionChanged()
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            _grid.TableHeaderClick(e)
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            _grid.TableColumnWidthChanged(e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            If Not e.Cancel Then _grid.TableCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            _grid.TableEditingControlShowing()
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            _grid.TableCellValueChanged(e)
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ' Mono raises no CurrentCellDirtyStateChanged for a check box click: the click commits it.
        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If IsCurrentCellInEditMode AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            _grid.TableCellFormatting(e)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If Not e.Handled Then _grid.TableCellPainting(e)
        End Sub

        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            MyBase.OnRowPrePaint(e)
            _grid.TableRowPrePaint(e)
        End Sub

        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            _grid.TableRowPostPaint(e)
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _grid.TableMouseDown(e)
            ' A right-click on a selected row keeps the selection.
            Dim row = HitTest(e.X, e.Y).RowIndex
            If e.Button <> MouseButtons.Right OrElse row < 0 OrElse Not Rows(row).Selected Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _grid.TableMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            _grid.TableMouseMove(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            _grid.TableClick(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            _grid.TableDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _grid.TableKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            _grid.TableKeyUp(e)
            MyBase.OnKeyUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            _grid.TableKeyPress(e)
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            _grid.EndCellEdit(True)
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            MyBase.OnDragEnter(e)
            _grid.TableDrag(0, e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            _grid.TableDrag(1, e)
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            MyBase.OnDragDrop(e)
            _grid.TableDrag(2, e)
        End Sub
    End Class

End Namespace
