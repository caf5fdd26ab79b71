' Stand-in for the DevExpress column view (DevExpress.XtraGrid.Views.Base.ColumnView, not
' available here): the rows of the grid's DataSource that pass the filters, in sort order, under
' the group rows of the grouped columns, read and written through the columns' field names; the
' focused and selected rows; editing, layout and export.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Class ColumnView
        Inherits BaseView

        Private _list As IList
        Private _bindingList As IBindingList
        Private _props As PropertyDescriptorCollection
        Private ReadOnly _rows As New List(Of Integer)
        Private ReadOnly _groups As New List(Of GroupRow)
        Private ReadOnly _shown As New List(Of Integer)
        Private ReadOnly _groupExpanded As New Dictionary(Of String, Boolean)
        Private _rowsDirty As Boolean = True
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private ReadOnly _selected As New SortedSet(Of Integer)
        Private _selectionLevel As Integer
        Private _findFilterText As String = ""
        Private _focusedColumn As GridColumn
        Friend GroupCountCore As Integer
        Friend ReadOnly VisibleColumnsList As New List(Of GridColumn)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public ReadOnly Property OptionsBehavior As New OptionsBehavior()
        Public ReadOnly Property OptionsSelection As New OptionsSelection()
        Public ReadOnly Property OptionsFind As New OptionsFind()
        Public ReadOnly Property OptionsPrint As New OptionsPrint()
        Public ReadOnly Property OptionsClipboard As New OptionsClipboard()

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
                Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomRowFilter As RowFilterEventHandler
        Public Event RowCountChanged As EventHandler
                Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        
#Region "Columns"
        Friend Sub SetColumnVisibleIndex(c As GridColumn, index As Integer)
            VisibleColumnsList.Remove(c)
            If index >= 0 Then VisibleColumnsList.Insert(Math.Min(index, VisibleColumnsList.Count), c)
            LayoutChanged()
        End Sub

        Friend Sub SetColumnGroupIndex(c As GridColumn, index As Integer)
            Dim wasGrouped = c.GroupIndex >= 0
            If index < 0 Then
                If wasGrouped Then
                    GroupCountCore -= 1
                    SortInfo.SetColumnOrder(c, ColumnSortOrder.None)
                End If
                Return
            End If
            If Not wasGrouped Then GroupCountCore += 1
            Dim order = If(c.SortOrder = ColumnSortOrder.None, ColumnSortOrder.Ascending, c.SortOrder)
            SortInfo.SetColumnOrder(c, order, Math.Min(index, GroupCountCore - 1))
        End Sub

        Friend Sub ForgetColumn(c As GridColumn)
            VisibleColumnsList.Remove(c)
            Dim i = SortInfo.IndexOfColumn(c)
            If i >= 0 Then SortInfo.RemoveAt(i)
            If _focusedColumn Is c Then _focusedColumn = Nothing
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                If _focusedColumn Is value Then Return
                _focusedColumn = value
                If IsShown Then GridControl.ShowFocus()
            End Set
        End Property

        Friend Sub SetFocusedColumnFromGrid(c As GridColumn)
            If _focusedColumn Is c Then Return
            _focusedColumn = c
        End Sub

        ''' <summary>Makes a visible column for each field of the data source.</summary>
        Public Sub PopulateColumns()
            BeginUpdate()
            Try
                Columns.Clear()
                If _props IsNot Nothing Then
                    For Each p As PropertyDescriptor In _props
                        If GetType(IList).IsAssignableFrom(p.PropertyType) Then Continue For
                        Dim c = Columns.AddVisible(p.Name)
                        If p.DisplayName <> p.Name Then c.Caption = p.DisplayName
                    Next
                End If
            Finally
                EndUpdate()
            End Try
        End Sub

        Public Sub PopulateColumns(dataSource As Object)
            Dim list = TryCast(ListBindingHelper.GetList(dataSource), IList)
            Dim saved = _props
            _props = If(list Is Nothing, Nothing, ListBindingHelper.GetListItemProperties(list))
            PopulateColumns()
            If _list IsNot Nothing Then _props = saved
        End Sub

        Friend Overridable Sub BestFitColumn(c As GridColumn)
            Dim f = If(GridControl IsNot Nothing, GridControl.Font, Control.DefaultFont)
            Dim w = TextRenderer.MeasureText(c.GetCaption(), f).Width + 20
            For h = 0 To Math.Min(DataRowCount, 500) - 1
                w = Math.Max(w, TextRenderer.MeasureText(GetRowCellDisplayText(h, c), f).Width + 10)
            Next
            c.Width = Math.Max(c.MinWidth, w)
        End Sub

        ''' <summary>
        ''' The applyAutoWidth argument is ignored in this stub, which only best-fits each visible
        ''' column that is not FixedWidth. In DevExpress, passing True also fits the columns to the
        ''' view's width when the view's auto width option is on.
        ''' </summary>
        Public Sub BestFitColumns(Optional applyAutoWidth As Boolean = False)
            BeginUpdate()
            For Each c In VisibleColumnsList.ToList()
                If Not c.OptionsColumn.FixedWidth Then BestFitColumn(c)
            Next
            EndUpdate()
        End Sub
#End Region

#Region "Data"
        Public Overrides ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property

        ''' <summary>Binds the view to its grid's DataSource and DataMember.</summary>
        Friend Overrides Sub OnDataSourceChanged()
            If _bindingList IsNot Nothing Then RemoveHandler _bindingList.ListChanged, AddressOf OnListChanged
            _list = Nothing
            _bindingList = Nothing
            _props = Nothing
            Dim g = GridControl
            If g IsNot Nothing AndAlso g.MainView Is Me AndAlso g.DataSource IsNot Nothing Then
                Try
                    _list = TryCast(ListBindingHelper.GetList(g.DataSource, g.DataMember), IList)
                Catch ex As ArgumentException
                    ' A DataMember the source lacks (set before its DataSource) shows no rows.
                End Try
                If _list IsNot Nothing Then _props = ListBindingHelper.GetListItemProperties(_list)
                _bindingList = TryCast(_list, IBindingList)
                If _bindingList IsNot Nothing Then AddHandler _bindingList.ListChanged, AddressOf OnListChanged
                If Columns.Count = 0 AndAlso _props IsNot Nothing AndAlso OptionsBehavior.AutoPopulateColumns Then PopulateColumns()
            End If
            _focused = GridControl.InvalidRowHandle
            _selected.Clear()
            RefreshData()
            MyBase.OnDataSourceChanged()
        End Sub

        Protected Overrides Sub OnGridControlChanged()
            If IsShown AndAlso GridControl.DataSource IsNot Nothing Then OnDataSourceChanged()
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso SortInfo.Count = 0 AndAlso String.IsNullOrEmpty(_findFilterText) AndAlso Not _rowsDirty Then
                Dim h = _rows.IndexOf(e.NewIndex)
                If h >= 0 AndAlso IsShown Then GridControl.RefreshRow(h)
                Return
            End If
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted OrElse
               e.ListChangedType = ListChangedType.PropertyDescriptorChanged Then
                _props = ListBindingHelper.GetListItemProperties(_list)
            End If
            ' A deleted row leaves the selection; the rows below it move up a handle.
            If e.ListChangedType = ListChangedType.ItemDeleted Then
                Dim d = _rows.IndexOf(e.NewIndex)
                If d >= 0 Then
                    Dim kept = _selected.Where(Function(h) h <> d).Select(Function(h) If(h > d, h - 1, h)).ToList()
                    _selected.Clear()
                    _selected.UnionWith(kept)
                    If _focused > d Then _focused -= 1
                    _rows.RemoveAt(d)
                End If
                For i = 0 To _rows.Count - 1
                    If _rows(i) > e.NewIndex Then _rows(i) -= 1
                Next
            End If
            ' Rows are read again when next asked for, or when the grid next shows them, so that
            ' filling a bound table row by row reads it once.
            _rowsDirty = True
            If UpdateLevel = 0 AndAlso IsShown Then GridControl.RequestRefresh()
        End Sub

        ''' <summary>Reads the rows again from the data source and shows them.</summary>
        Public Overrides Sub RefreshData()
            _rowsDirty = True
            If UpdateLevel = 0 Then
                BuildRows(True)
                MyBase.RefreshData()
            End If
        End Sub

        Protected Overrides Sub OnEndUpdate()
            If _rowsDirty Then BuildRows(True)
            MyBase.OnEndUpdate()
        End Sub

        Private Sub EnsureRows()
            If _rowsDirty Then BuildRows(UpdateLevel = 0)
        End Sub

        Private Sub BuildRows(raiseEvents As Boolean)
            _rowsDirty = False
            Dim oldCount = _rows.Count
            Dim oldFocused = _focused
            Dim focusedItem = If(_focused >= 0 AndAlso _focused < _rows.Count, _rows(_focused), -1)
            _rows.Clear()
            If _list IsNot Nothing Then
                Dim find = If(_findFilterText, "").Trim().ToLowerInvariant()
                For i = 0 To _list.Count - 1
                    Dim visible = find.Length = 0 OrElse RowMatchesFind(i, find)
                    Dim e As New RowFilterEventArgs(i, visible)
                    RaiseEvent CustomRowFilter(Me, e)
                    If e.Handled Then visible = e.Visible
                    If visible Then _rows.Add(i)
                Next
                If SortInfo.Count > 0 Then
                    Dim keys = SortInfo.ToList()
                    Dim sorted = _rows.OrderBy(Function(r) r, New RowComparer(Me, keys)).ToList()
                    _rows.Clear()
                    _rows.AddRange(sorted)
                End If
            End If
            BuildGroups()
            ' The focused row stays on the same data row when it is still shown.
            If focusedItem >= 0 AndAlso _rows.Contains(focusedItem) Then _focused = _rows.IndexOf(focusedItem)
            If _rows.Count = 0 Then
                _focused = GridControl.InvalidRowHandle
            ElseIf _focused = GridControl.InvalidRowHandle OrElse _focused < 0 AndAlso GroupRowOf(_focused) Is Nothing Then
                _focused = 0
            ElseIf _focused >= _rows.Count Then
                _focused = _rows.Count - 1
            End If
            _focused = ShownRowOf(_focused)
            _selected.RemoveWhere(Function(h) Not IsValidRowHandle(h))
            If Not OptionsSelection.MultiSelect OrElse _selected.Count = 0 Then
                _selected.Clear()
                If _focused >= 0 Then _selected.Add(_focused)
            End If
            If Not raiseEvents Then Return
            If oldCount <> _rows.Count Then RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            If oldFocused <> _focused Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(oldFocused, _focused))
        End Sub

        Private Function RowMatchesFind(listIndex As Integer, find As String) As Boolean
            For Each c In VisibleColumnsList
                Dim t = GetDisplayTextCore(listIndex, -1, c)
                If t IsNot Nothing AndAlso t.ToLowerInvariant().Contains(find) Then Return True
            Next
            Return False
        End Function

        Private Class RowComparer
            Implements IComparer(Of Integer)
            Private ReadOnly _view As ColumnView
            Private ReadOnly _keys As List(Of GridColumnSortInfo)
            Public Sub New(view As ColumnView, keys As List(Of GridColumnSortInfo))
                _view = view
                _keys = keys
            End Sub
            Public Function Compare(x As Integer, y As Integer) As Integer Implements IComparer(Of Integer).Compare
                For Each k In _keys
                    Dim r = CompareValues(_view.GetListValue(x, k.Column.FieldName), _view.GetListValue(y, k.Column.FieldName))
                    If r <> 0 Then Return If(k.SortOrder = ColumnSortOrder.Descending, -r, r)
                Next
                Return 0
            End Function
        End Class

        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim aNull = a Is Nothing OrElse IsDBNull(a)
            Dim bNull = b Is Nothing OrElse IsDBNull(b)
            If aNull OrElse bNull Then Return If(aNull, 0, 1) - If(bNull, 0, 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase)
        End Function

#Region "Groups"
        ''' <summary>A group row: the data rows FirstRow to LastRow share the value of its column, and
        ''' those of the group rows above it.</summary>
        Friend Class GroupRow
            Public Parent As GroupRow
            Public Level As Integer
            Public Column As GridColumn
            Public Value As Object
            Public Key As String
            Public FirstRow As Integer
            Public LastRow As Integer
            Public Expanded As Boolean
        End Class

        ''' <summary>Makes the group rows of the sorted rows (handle -1 is the first, -2 the next, in
        ''' the order shown) and the list of rows shown. A group stays expanded or collapsed across
        ''' reloads; a new one is expanded with AutoExpandAllGroups.</summary>
        Private Sub BuildGroups()
            _groups.Clear()
            Dim cols = SortInfo.Take(GroupCountCore).Select(Function(k) k.Column).ToList()
            Dim open(cols.Count - 1) As GroupRow
            For h = 0 To _rows.Count - 1
                Dim changed = False
                For level = 0 To cols.Count - 1
                    Dim value = GetListValue(_rows(h), cols(level).FieldName)
                    If Not changed AndAlso open(level) IsNot Nothing AndAlso CompareValues(open(level).Value, value) = 0 Then Continue For
                    changed = True
                    Dim g As New GroupRow With {.Parent = If(level = 0, Nothing, open(level - 1)), .Level = level, .Column = cols(level), .Value = value, .FirstRow = h}
                    g.Key = If(g.Parent Is Nothing, "", g.Parent.Key & vbNullChar) & g.Column.FieldName & "=" & Convert.ToString(value)
                    If Not _groupExpanded.TryGetValue(g.Key, g.Expanded) Then g.Expanded = OptionsBehavior.AutoExpandAllGroups
                    _groups.Add(g)
                    open(level) = g
                Next
                For Each g In open
                    g.LastRow = h
                Next
            Next
            BuildShownRows()
        End Sub

        Private Sub BuildShownRows()
            _shown.Clear()
            Dim gi = 0
            Dim inner As GroupRow = Nothing
            For h = 0 To _rows.Count - 1
                While gi < _groups.Count AndAlso _groups(gi).FirstRow = h
                    inner = _groups(gi)
                    If GroupShown(inner) Then _shown.Add(-1 - gi)
                    gi += 1
                End While
                If inner Is Nothing OrElse inner.Expanded AndAlso GroupShown(inner) Then _shown.Add(h)
            Next
        End Sub

        Private Shared Function GroupShown(g As GroupRow) As Boolean
            Return g.Parent Is Nothing OrElse g.Parent.Expanded AndAlso GroupShown(g.Parent)
        End Function

        ''' <summary>The group row of a handle, or Nothing for a data row or an invalid handle.</summary>
        Friend Function GroupRowOf(rowHandle As Integer) As GroupRow
            EnsureRows()
            Dim i = -1 - rowHandle
            Return If(rowHandle < 0 AndAlso i < _groups.Count, _groups(i), Nothing)
        End Function

        ''' <summary>The row that shows a row: itself, or the outermost collapsed group row around it.</summary>
        Private Function ShownRowOf(rowHandle As Integer) As Integer
            Dim shownBy = rowHandle
            Dim g = GroupRowOf(rowHandle)
            g = If(g Is Nothing, _groups.LastOrDefault(Function(x) x.FirstRow <= rowHandle AndAlso x.LastRow >= rowHandle), g.Parent)
            While g IsNot Nothing
                If Not g.Expanded Then shownBy = -1 - _groups.IndexOf(g)
                g = g.Parent
            End While
            Return shownBy
        End Function

        ''' <summary>Expands or collapses group rows and shows the rows again; a focused row now hidden
        ''' gives the focus to the group row that hides it.</summary>
        Friend Sub SetGroupsExpanded(groups As IEnumerable(Of GroupRow), expanded As Boolean)
            For Each g In groups
                g.Expanded = expanded
                _groupExpanded(g.Key) = expanded
            Next
            BuildShownRows()
            LayoutChanged()
            SetFocusedRowHandleCore(ShownRowOf(_focused), True)
        End Sub

        Friend ReadOnly Property GroupRows As List(Of GroupRow)
            Get
                EnsureRows()
                Return _groups
            End Get
        End Property

        ''' <summary>The handle of the row shown at a place (0 is the top row), or InvalidRowHandle.</summary>
        Public Function GetVisibleRowHandle(rowVisibleIndex As Integer) As Integer
            EnsureRows()
            Return If(rowVisibleIndex >= 0 AndAlso rowVisibleIndex < _shown.Count, _shown(rowVisibleIndex), GridControl.InvalidRowHandle)
        End Function

        ''' <summary>The place a row is shown at, or -1 when it is hidden in a collapsed group.</summary>
        Public Function GetVisibleIndex(rowHandle As Integer) As Integer
            EnsureRows()
            Return _shown.IndexOf(rowHandle)
        End Function
#End Region

        Friend Function FindProperty(fieldName As String) As PropertyDescriptor
            If _props Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Return _props.Find(fieldName, True)
        End Function

        ''' <summary>The type of a field's values, or Nothing when the data source has no such field.</summary>
        Public Function GetColumnType(fieldName As String) As Type
            Dim p = FindProperty(fieldName)
            Return If(p Is Nothing, Nothing, p.PropertyType)
        End Function

        Friend Function GetListValue(listIndex As Integer, fieldName As String) As Object
            Dim p = FindProperty(fieldName)
            If p Is Nothing OrElse listIndex < 0 OrElse listIndex >= _list.Count Then Return Nothing
            Return p.GetValue(_list(listIndex))
        End Function

        ''' <summary>The number of rows shown: group rows and the data rows of expanded groups.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                EnsureRows()
                Return _shown.Count
            End Get
        End Property

        ''' <summary>The number of data rows, also those in collapsed groups: their handles are 0 to DataRowCount - 1.</summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                EnsureRows()
                Return _rows.Count
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return IsDataRow(rowHandle) OrElse GroupRowOf(rowHandle) IsNot Nothing
        End Function

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < DataRowCount
        End Function

        Friend Function GetRowHandle(dataSourceIndex As Integer) As Integer
            EnsureRows()
            Dim h = _rows.IndexOf(dataSourceIndex)
            Return If(h < 0, GridControl.InvalidRowHandle, h)
        End Function

        ''' <summary>The data source item of a row (a DataRowView for a DataTable).</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If Not IsDataRow(rowHandle) Then Return Nothing
            Return _list(_rows(rowHandle))
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim rv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(rv Is Nothing, TryCast(GetRow(rowHandle), DataRow), rv.Row)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        ''' <summary>A data row's value; for a group row, the value of its group column.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim g = GroupRowOf(rowHandle)
            If g IsNot Nothing Then Return If(String.Equals(g.Column.FieldName, fieldName, StringComparison.OrdinalIgnoreCase), g.Value, Nothing)
            If Not IsDataRow(rowHandle) Then Return Nothing
            Return GetListValue(_rows(rowHandle), fieldName)
        End Function

        ''' <summary>Writes a cell's value into the data source and raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            Dim p = FindProperty(column.FieldName)
            Dim item = GetRow(rowHandle)
            If p Is Nothing OrElse item Is Nothing OrElse p.IsReadOnly Then Return
            Dim v = ConvertValue(value, p.PropertyType, TypeOf item Is DataRowView)
            Dim rv = TryCast(item, DataRowView)
            Dim listIndex = _rows(rowHandle)
            If rv IsNot Nothing Then
                rv.Row(p.Name) = v
            Else
                p.SetValue(item, v)
            End If
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, v))
            If _rowsDirty Then Return
            If IsShown Then
                Dim h = _rows.IndexOf(listIndex)
                If h >= 0 Then GridControl.RefreshRow(h)
            End If
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim c = Columns.ColumnByFieldName(fieldName)
            If c Is Nothing Then
                If FindProperty(fieldName) Is Nothing Then Return
                c = New GridColumn With {.FieldName = fieldName}
            End If
            SetRowCellValue(rowHandle, c, value)
        End Sub

        Friend Shared Function ConvertValue(value As Object, t As Type, dbNull As Boolean) As Object
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso u IsNot GetType(String)) Then
                Return If(dbNull, CObj(System.DBNull.Value), Nothing)
            End If
            If u.IsInstanceOfType(value) OrElse u Is GetType(Object) Then Return value
            Try
                If u.IsEnum Then Return [Enum].ToObject(u, value)
                Return Convert.ChangeType(value, u)
            Catch ex As Exception
                Return value
            End Try
        End Function

        ''' <summary>The first row whose field holds the value, or InvalidRowHandle.</summary>
        Public Function LocateByValue(fieldName As String, value As Object) As Integer
            For h = 0 To DataRowCount - 1
                Dim v = GetRowCellValue(h, fieldName)
                If Object.Equals(v, value) OrElse (v IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CompareValues(v, value) = 0) Then Return h
            Next
            Return GridControl.InvalidRowHandle
        End Function

        ''' <summary>
        ''' Unlike DevExpress, which begins its search at startRowHandle, this stub finds the first
        ''' match from row 0. It then gives InvalidRowHandle when that match lies above
        ''' startRowHandle, even if a later row also holds the value.
        ''' </summary>
        Public Function LocateByValue(startRowHandle As Integer, column As GridColumn, value As Object) As Integer
            Dim h = LocateByValue(column.FieldName, value)
            Return If(h >= startRowHandle, h, GridControl.InvalidRowHandle)
        End Function

        Public Sub DeleteRow(rowHandle As Integer)
            DeleteItems({GetRow(rowHandle)})
        End Sub

        Public Sub DeleteSelectedRows()
            DeleteItems(GetSelectedRows().Select(Function(h) GetRow(h)).ToArray())
        End Sub

        Private Sub DeleteItems(items As Object())
            BeginDataUpdate()
            Try
                For Each item In items
                    If item Is Nothing Then Continue For
                    Dim rv = TryCast(item, DataRowView)
                    If rv IsNot Nothing Then
                        rv.Delete()
                    ElseIf Not _list.IsFixedSize AndAlso Not _list.IsReadOnly Then
                        _list.Remove(item)
                    End If
                Next
                _rowsDirty = True
            Finally
                EndDataUpdate()
            End Try
        End Sub

        ''' <summary>Adds an item to the data source, focuses it and raises InitNewRow before it is committed.</summary>
        Public Overridable Sub AddNewRow()
            Dim bl = _bindingList
            ' In this stub the new item is committed at once by the EndEdit call below. DevExpress
            ' instead keeps a row added this way open for editing until it is posted or the focus
            ' leaves it.
            If bl Is Nothing OrElse Not bl.AllowNew Then Return
            Dim item = bl.AddNew()
            RefreshData()
            Dim h = GetRowHandle(_list.IndexOf(item))
            If h >= 0 Then
                FocusedRowHandle = h
                OnInitNewRow(h)
            End If
            Dim ed = TryCast(item, IEditableObject)
            If ed IsNot Nothing Then ed.EndEdit()
            RefreshData()
        End Sub

        Protected Overridable Sub OnInitNewRow(rowHandle As Integer)
        End Sub

        Public Overridable Sub UpdateCurrentRow()
            If IsShown Then GridControl.CommitEdit()
        End Sub
#End Region

#Region "Focus and selection"
        Public Property FocusedRowHandle As Integer
            Get
                EnsureRows()
                Return _focused
            End Get
            Set(value As Integer)
                SetFocusedRowHandleCore(value, True)
            End Set
        End Property

        Friend Sub SetFocusedRowHandleCore(value As Integer, fromCode As Boolean)
            EnsureRows()
            If value <> GridControl.NewItemRowHandle AndAlso Not IsValidRowHandle(value) Then value = If(_rows.Count = 0, GridControl.InvalidRowHandle, Math.Max(0, Math.Min(value, _rows.Count - 1)))
            ' A row focused inside collapsed groups is shown: the groups are expanded.
            If ShownRowOf(value) <> value Then SetGroupsExpanded(_groups.Where(Function(g) g.FirstRow <= value AndAlso g.LastRow >= value).ToList(), True)
            If value = _focused Then Return
            Dim old = _focused
            _focused = value
            ' Code, or a click or arrow key without Ctrl or Shift, selects the row it focuses.
            If (fromCode OrElse (Control.ModifierKeys And (Keys.Control Or Keys.Shift)) = Keys.None) AndAlso _selectionLevel = 0 Then
                _selected.Clear()
                If value >= 0 Then _selected.Add(value)
            End If
            If fromCode AndAlso IsShown Then GridControl.ShowFocus()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(old, value))
        End Sub

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer)
            If IsShown Then GridControl.MakeRowVisible(rowHandle)
        End Sub

        ''' <summary>
        ''' The invalidate argument is ignored in this stub, which only scrolls the row into view.
        ''' In DevExpress the argument controls whether the row is repainted.
        ''' </summary>
        Public Sub MakeRowVisible(rowHandle As Integer, invalidate As Boolean)
            MakeRowVisible(rowHandle)
        End Sub

        ''' <summary>The selected rows; without multi-select, the focused row.</summary>
        Public Function GetSelectedRows() As Integer()
            EnsureRows()
            If Not OptionsSelection.MultiSelect Then
                Return If(_focused >= 0, {_focused}, New Integer() {})
            End If
            Return _selected.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(rowHandle As Integer)
            If Not OptionsSelection.MultiSelect OrElse Not IsValidRowHandle(rowHandle) Then Return
            If _selected.Add(rowHandle) Then SelectionChangedCore()
        End Sub

        Public Sub ClearSelection()
            If _selected.Count = 0 Then Return
            _selected.Clear()
            SelectionChangedCore()
        End Sub

        Public Sub BeginSelection()
            _selectionLevel += 1
        End Sub

        Public Sub EndSelection()
            If _selectionLevel > 0 Then _selectionLevel -= 1
            If _selectionLevel = 0 Then SelectionChangedCore()
        End Sub

        Private Sub SelectionChangedCore()
            If _selectionLevel > 0 Then Return
            If IsShown Then GridControl.ShowSelection()
        End Sub

        ''' <summary>Takes the selection the user made in the grid.</summary>
        Friend Sub SetSelectionFromGrid(rowHandles As IEnumerable(Of Integer))
            Dim n As New SortedSet(Of Integer)(rowHandles)
            If n.SetEquals(_selected) Then Return
            _selected.Clear()
            _selected.UnionWith(n)
        End Sub
#End Region

#Region "Find and display"
        ''' <summary>The text of the find panel: only rows with a visible cell containing it are shown.</summary>
        Public Property FindFilterText As String
            Get
                Return _findFilterText
            End Get
            Set(value As String)
                value = If(value, "")
                If value = _findFilterText Then Return
                _findFilterText = value
                RefreshData()
                If IsShown Then GridControl.ShowFindText(value)
            End Set
        End Property

        ''' <summary>The editor settings of a cell: the column's ColumnEdit unless CustomRowCellEdit sets another.</summary>
        Public Overridable Function GetRowCellRepositoryItem(rowHandle As Integer, column As GridColumn) As DevExpress.XtraEditors.Repository.RepositoryItem
            Return column.ColumnEdit
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If Not IsDataRow(rowHandle) OrElse column Is Nothing Then Return ""
            Return GetDisplayTextCore(_rows(rowHandle), rowHandle, column)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, Columns.ColumnByFieldName(fieldName))
        End Function

        Private Function GetDisplayTextCore(listIndex As Integer, rowHandle As Integer, column As GridColumn) As String
            Dim value = GetListValue(listIndex, column.FieldName)
            Return FormatCellValue(value, column, If(rowHandle >= 0, GetRowCellRepositoryItem(rowHandle, column), column.ColumnEdit))
        End Function

        Friend Shared Function FormatCellValue(value As Object, column As GridColumn, item As DevExpress.XtraEditors.Repository.RepositoryItem) As String
            If Not String.IsNullOrEmpty(column.DisplayFormat.FormatString) Then Return column.DisplayFormat.GetDisplayText(value)
            If item IsNot Nothing Then Return item.GetDisplayText(value)
            If value Is Nothing OrElse IsDBNull(value) OrElse TypeOf value Is Byte() OrElse TypeOf value Is Image Then Return ""
            If TypeOf value Is Date Then
                Dim d = CDate(value)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString("g"))
            End If
            Return Convert.ToString(value)
        End Function
#End Region

#Region "Editing"
        Private _activeEditor As DevExpress.XtraEditors.BaseEdit

        ''' <summary>True when a cell of the row and column may be edited.</summary>
        Public Function CanEditCell(rowHandle As Integer, column As GridColumn) As Boolean
            Return CanShowEditor(rowHandle, column) AndAlso Not column.OptionsColumn.ReadOnly
        End Function

        ''' <summary>True when the cell's editor may open; in a ReadOnly column it opens read-only.</summary>
        Friend Function CanShowEditor(rowHandle As Integer, column As GridColumn) As Boolean
            If column Is Nothing OrElse Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly Then Return False
            If Not column.OptionsColumn.AllowEdit Then Return False
            Dim p = FindProperty(column.FieldName)
            Return p IsNot Nothing AndAlso Not p.IsReadOnly
        End Function

        ''' <summary>The in-place editor open on the focused cell, when its column has a ColumnEdit.</summary>
        Public ReadOnly Property ActiveEditor As DevExpress.XtraEditors.BaseEdit
            Get
                Return _activeEditor
            End Get
        End Property

        Friend Function RaiseShowingEditor() As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub SetActiveEditor(editor As DevExpress.XtraEditors.BaseEdit)
            _activeEditor = editor
            If editor IsNot Nothing Then RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseShownEditor()
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Opens the editor on the focused cell.</summary>
        Public Sub ShowEditor()
            If IsShown Then GridControl.BeginCellEdit(FocusedRowHandle, _focusedColumn)
        End Sub

        ''' <summary>Writes the editor's value into the cell.</summary>
        Public Function PostEditor() As Boolean
            If IsShown Then GridControl.PostEdit()
            Return True
        End Function

        ''' <summary>Writes the editor's value and closes it.</summary>
        Public Sub CloseEditor()
            If IsShown Then GridControl.EndCellEdit(True)
        End Sub

#End Region

#Region "Export"
        ''' <summary>The captions and display texts of the printable visible columns and shown rows.</summary>
        Friend Sub GetExportTable(ByRef headers As IList(Of String), ByRef rows As IList(Of String()))
            Dim cols = VisibleColumnsList.Where(Function(c) c.OptionsColumn.Printable <> DevExpress.Utils.DefaultBoolean.False).ToList()
            headers = cols.Select(Function(c) c.GetCaption()).ToList()
            Dim r As New List(Of String())
            For h = 0 To DataRowCount - 1
                Dim hh = h
                r.Add(cols.Select(Function(c) GetRowCellDisplayText(hh, c)).ToArray())
            Next
            rows = r
        End Sub

        Private Sub ExportTo(format As String, path As String)
            Dim headers As IList(Of String) = Nothing
            Dim rows As IList(Of String()) = Nothing
            GetExportTable(headers, rows)
            DevExpress.XtraPrinting.TableExport.Export(format, path, If(String.IsNullOrEmpty(ViewCaption), Name, ViewCaption), headers, rows)
        End Sub

        Public Sub ExportToPdf(filePath As String)
            ExportTo("pdf", filePath)
        End Sub
        Public Sub ExportToXlsx(filePath As String)
            ExportTo("xlsx", filePath)
        End Sub
        Public Sub ExportToXls(filePath As String)
            ExportTo("xls", filePath)
        End Sub
        Public Sub ExportToHtml(filePath As String)
            ExportTo("html", filePath)
        End Sub
        Public Sub ExportToMht(filePath As String)
            ExportTo("mht", filePath)
        End Sub
        Public Sub ExportToRtf(filePath As String)
            ExportTo("rtf", filePath)
        End Sub
        Public Sub ExportToText(filePath As String)
            ExportTo("txt", filePath)
        End Sub
        Public Sub ExportToCsv(filePath As String)
            ExportTo("csv", filePath)
        End Sub
#End Region

#Region "Layout"
        ''' <summary>
        ''' This stub copies only a column's name, field, caption, width, editor, tag and display
        ''' format, the visible and sort order, the group count and three options. DevExpress Assign
        ''' copies the view's settings far more fully.
        ''' </summary>
        Public Overrides Sub Assign(v As BaseView, copyEvents As Boolean)
            MyBase.Assign(v, copyEvents)
            Dim cv = TryCast(v, ColumnView)
            If cv Is Nothing Then Return
            BeginUpdate()
            Try
                Columns.Clear()
                Dim copies As New Dictionary(Of GridColumn, GridColumn)
                For Each c In cv.Columns
                    Dim n As New GridColumn With {.Name = c.Name, .FieldName = c.FieldName, .Caption = c.Caption, .Width = c.Width, .ColumnEdit = c.ColumnEdit, .Tag = c.Tag}
                    n.DisplayFormat.FormatString = c.DisplayFormat.FormatString
                    n.DisplayFormat.FormatType = c.DisplayFormat.FormatType
                    Columns.Add(n)
                    copies(c) = n
                Next
                For Each c In cv.VisibleColumnsList
                    VisibleColumnsList.Add(copies(c))
                Next
                For Each s In cv.SortInfo
                    SortInfo.Add(New GridColumnSortInfo(copies(s.Column), s.SortOrder))
                Next
                GroupCountCore = cv.GroupCountCore
                OptionsBehavior.Editable = cv.OptionsBehavior.Editable
                OptionsBehavior.ReadOnly = cv.OptionsBehavior.ReadOnly
                OptionsSelection.MultiSelect = cv.OptionsSelection.MultiSelect
            Finally
                EndUpdate()
            End Try
        End Sub

        ''' <summary>
        ''' In this stub the layout is written as its own small XML shape holding only the group
        ''' count, three options and a few attributes per column. DevExpress saves layouts in its
        ''' own serializer format, so layouts from one cannot be restored by the other.
        ''' </summary>
        Protected Overrides Function SaveLayoutCore() As XElement
            If IsShown Then GridControl.ReadBackColumns()
            Dim root = MyBase.SaveLayoutCore()
            root.Add(New XAttribute("GroupCount", GroupCountCore))
            If OptionsLayout.StoreAllOptions Then
                root.Add(New XElement("Options", New XAttribute("Editable", OptionsBehavior.Editable),
                                      New XAttribute("MultiSelect", OptionsSelection.MultiSelect),
                                      New XAttribute("FindAlwaysVisible", OptionsFind.AlwaysVisible)))
            End If
            For Each c In Columns
                root.Add(New XElement("Column",
                    New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                    New XAttribute("Caption", c.Caption), New XAttribute("Width", c.Width),
                    New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("SortIndex", c.SortIndex),
                    New XAttribute("SortOrder", c.SortOrder.ToString())))
            Next
            Return root
        End Function

        Protected Overrides Sub RestoreLayoutCore(root As XElement, options As DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid)
            BeginUpdate()
            Try
                Dim known As New HashSet(Of GridColumn)
                Dim placed As New List(Of KeyValuePair(Of Integer, GridColumn))
                Dim sorted As New List(Of Tuple(Of Integer, GridColumn, ColumnSortOrder))
                For Each x In root.Elements("Column")
                    Dim c = If(Columns.ColumnByName(CStr(x.Attribute("Name"))), Columns.ColumnByFieldName(CStr(x.Attribute("FieldName"))))
                    If c Is Nothing Then
                        If options.Columns.RemoveOldColumns Then Continue For
                        c = New GridColumn With {.Name = CStr(x.Attribute("Name")), .FieldName = CStr(x.Attribute("FieldName"))}
                        Columns.Add(c)
                    End If
                    known.Add(c)
                    c.Caption = If(CStr(x.Attribute("Caption")), c.Caption)
                    Dim w As Integer
                    If Integer.TryParse(CStr(x.Attribute("Width")), w) Then c.Width = w
                    Dim vi As Integer = -1
                    Integer.TryParse(CStr(x.Attribute("VisibleIndex")), vi)
                    If vi >= 0 Then placed.Add(New KeyValuePair(Of Integer, GridColumn)(vi, c))
                    Dim si As Integer = -1
                    Dim so As ColumnSortOrder
                    If Integer.TryParse(CStr(x.Attribute("SortIndex")), si) AndAlso si >= 0 AndAlso [Enum].TryParse(CStr(x.Attribute("SortOrder")), so) Then
                        sorted.Add(Tuple.Create(si, c, so))
                    End If
                Next
                For Each c In Columns.ToList()
                    If Not known.Contains(c) AndAlso Not options.Columns.AddNewColumns Then Columns.Remove(c)
                Next
                For Each c In known
                    VisibleColumnsList.Remove(c)
                Next
                For Each p In placed.OrderBy(Function(k) k.Key)
                    SetColumnVisibleIndex(p.Value, p.Key)
                Next
                SortInfo.Clear()
                For Each s In sorted.OrderBy(Function(t) t.Item1)
                    SortInfo.Add(New GridColumnSortInfo(s.Item2, s.Item3))
                Next
                Dim gc As Integer
                If Integer.TryParse(CStr(root.Attribute("GroupCount")), gc) Then GroupCountCore = Math.Min(gc, SortInfo.Count)
                Dim o = root.Element("Options")
                If o IsNot Nothing Then
                    Dim b As Boolean
                    If Boolean.TryParse(CStr(o.Attribute("Editable")), b) Then OptionsBehavior.Editable = b
                    If Boolean.TryParse(CStr(o.Attribute("MultiSelect")), b) Then OptionsSelection.MultiSelect = b
                    If Boolean.TryParse(CStr(o.Attribute("FindAlwaysVisible")), b) Then OptionsFind.AlwaysVisible = b
                End If
                _rowsDirty = True
            Finally
                EndUpdate()
            End Try
        End Sub
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _bindingList IsNot Nothing Then RemoveHandler _bindingList.ListChanged, AddressOf OnListChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
