' Stand-in for the DevExpress grid columns (DevExpress.XtraGrid.Columns, not available here): a
' column names the data field it shows, its caption, place, width, format, in-place editor,
' sorting and options. Its view keeps the visible columns in order.
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property AllowMerge As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property Printable As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A grid column: shows the field FieldName of each row of its view.</summary>
    Public Class GridColumn
        Inherits System.ComponentModel.Component
        Private _view As ColumnView
        Private _pendingVisibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _caption As String = ""
        Private _fieldName As String = ""
        Private _columnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Private _sortOrder As ColumnSortOrder = ColumnSortOrder.None

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property CustomizationCaption As String = ""
        Public Property ToolTip As String = ""
        Public Property Fixed As FixedStyle
        Public Property ShowButtonMode As ShowButtonModeEnum
        Friend Property GroupIndexValue As Integer = -1
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo()
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection(Me)

        Public Sub New()
        End Sub

        ''' <summary>The view that holds this column.</summary>
        Public ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property

        Friend Sub SetView(v As ColumnView)
            _view = v
        End Sub

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "")
                Changed(True)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed(False)
            End Set
        End Property

        ''' <summary>The caption shown: the Caption, else the field name split into words.</summary>
        Public Function GetCaption() As String
            If Not String.IsNullOrEmpty(_caption) Then Return _caption
            Return System.Text.RegularExpressions.Regex.Replace(_fieldName, "(?<=[a-z])(?=[A-Z])", " ")
        End Function

        ''' <summary>The caption text shown in the header.</summary>
        Public Function GetTextCaption() As String
            Return GetCaption()
        End Function

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = Math.Max(value, 0)
                Changed(False)
            End Set
        End Property

        ''' <summary>Takes the width the user dragged, without showing the view again.</summary>
        Friend Sub SetWidthFromGrid(value As Integer)
            _width = value
        End Sub

        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _columnEdit = value
                Changed(True)
            End Set
        End Property

        ''' <summary>The place among the visible columns, or -1 when the column is hidden.</summary>
        Public Property VisibleIndex As Integer
            Get
                If _view Is Nothing Then Return _pendingVisibleIndex
                Return _view.VisibleColumnsList.IndexOf(Me)
            End Get
            Set(value As Integer)
                If _view Is Nothing Then
                    _pendingVisibleIndex = value
                Else
                    _view.SetColumnVisibleIndex(Me, value)
                End If
            End Set
        End Property

        Friend ReadOnly Property PendingVisibleIndex As Integer
            Get
                Return _pendingVisibleIndex
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return VisibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                VisibleIndex = If(value, Integer.MaxValue, -1)
            End Set
        End Property

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                If _view IsNot Nothing Then
                    _view.SortInfo.SetColumnOrder(Me, value)
                Else
                    _sortOrder = value
                End If
            End Set
        End Property

        Friend Sub SetSortOrderCore(value As ColumnSortOrder)
            _sortOrder = value
        End Sub

        Public Property SortIndex As Integer
            Get
                If _view Is Nothing Then Return -1
                Return _view.SortInfo.IndexOfColumn(Me)
            End Get
            Set(value As Integer)
                If _view Is Nothing Then Return
                If value < 0 Then
                    _view.SortInfo.SetColumnOrder(Me, ColumnSortOrder.None)
                Else
                    _view.SortInfo.SetColumnOrder(Me, If(_sortOrder = ColumnSortOrder.None, ColumnSortOrder.Ascending, _sortOrder), value)
                End If
            End Set
        End Property

        ''' <summary>The grouping place: the grid keeps grouped columns first in the sort order.</summary>
        Public Property GroupIndex As Integer
            Get
                If _view Is Nothing Then Return GroupIndexValue
                Dim i = _view.SortInfo.IndexOfColumn(Me)
                Return If(i >= 0 AndAlso i < _view.GroupCountCore, i, -1)
            End Get
            Set(value As Integer)
                If _view Is Nothing Then
                    GroupIndexValue = value
                Else
                    _view.SetColumnGroupIndex(Me, value)
                End If
            End Set
        End Property

        Private Sub Changed(dataChanged As Boolean)
            If _view Is Nothing Then Return
            If dataChanged Then _view.RefreshData() Else _view.LayoutChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    ''' <summary>The columns of a view; a column can be found by its field name.</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Public Sub New(view As ColumnView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            For Each c In Me
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Sub AddRange(columns As GridColumn())
            _view.BeginUpdate()
            Try
                ' Columns given a visible place before they joined the view take it in order.
                For Each c In columns
                    Add(c)
                Next
                For Each c In columns.Where(Function(x) x.PendingVisibleIndex >= 0).OrderBy(Function(x) x.PendingVisibleIndex)
                    _view.SetColumnVisibleIndex(c, c.PendingVisibleIndex)
                Next
                For Each c In columns.Where(Function(x) x.GroupIndexValue >= 0).OrderBy(Function(x) x.GroupIndexValue)
                    _view.SetColumnGroupIndex(c, c.GroupIndexValue)
                Next
                For Each c In columns.Where(Function(x) x.SortOrder <> ColumnSortOrder.None AndAlso x.SortIndex < 0)
                    _view.SortInfo.SetColumnOrder(c, c.SortOrder)
                Next
            Finally
                _view.EndUpdate()
            End Try
        End Sub

        ''' <summary>Adds a hidden column for a field.</summary>
        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        ''' <summary>Adds a visible column for a field.</summary>
        Public Function AddVisible(fieldName As String, Optional caption As String = Nothing) As GridColumn
            Dim c = AddField(fieldName)
            If caption IsNot Nothing Then c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            If item Is Nothing OrElse Contains(item) Then Return
            MyBase.InsertItem(index, item)
            item.SetView(_view)
            If item.PendingVisibleIndex >= 0 Then _view.SetColumnVisibleIndex(item, item.PendingVisibleIndex)
            _view.RefreshData()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c = Me(index)
            _view.ForgetColumn(c)
            MyBase.RemoveItem(index)
            c.SetView(Nothing)
            _view.RefreshData()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me.ToList()
                _view.ForgetColumn(c)
                c.SetView(Nothing)
            Next
            MyBase.ClearItems()
            _view.RefreshData()
        End Sub
    End Class

    ''' <summary>A sorted column and its direction.</summary>
    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
    End Class

    ''' <summary>The sorted columns of a view, first to last; the first GroupCount are the grouped ones.</summary>
    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Private ReadOnly _view As ColumnView

        Public Sub New(view As ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub

        Public Function IndexOfColumn(column As GridColumn) As Integer
            For i = 0 To Count - 1
                If Me(i).Column Is column Then Return i
            Next
            Return -1
        End Function

        Friend Sub SetColumnOrder(column As GridColumn, order As ColumnSortOrder, Optional index As Integer = -1)
            Dim i = IndexOfColumn(column)
            If order = ColumnSortOrder.None Then
                If i >= 0 Then RemoveAt(i)
                Return
            End If
            Dim info As New GridColumnSortInfo(column, order)
            If i >= 0 AndAlso (index < 0 OrElse index = i) Then
                SetItem(i, info)
                Return
            End If
            If i >= 0 Then RemoveAt(i)
            If index < 0 OrElse index > Count Then index = Count
            Insert(index, info)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            item.Column.SetSortOrderCore(item.SortOrder)
            _view.RefreshData()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridColumnSortInfo)
            If Me(index).Column IsNot item.Column Then Me(index).Column.SetSortOrderCore(ColumnSortOrder.None)
            MyBase.SetItem(index, item)
            item.Column.SetSortOrderCore(item.SortOrder)
            _view.RefreshData()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Column.SetSortOrderCore(ColumnSortOrder.None)
            MyBase.RemoveItem(index)
            If _view.GroupCountCore > Count Then _view.GroupCountCore = Count
            _view.RefreshData()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Column.SetSortOrderCore(ColumnSortOrder.None)
            Next
            MyBase.ClearItems()
            _view.GroupCountCore = 0
            _view.RefreshData()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>A summary: the Sum, Min, Max, Count or Average of a field over the rows shown.</summary>
    Public Class GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object

        ''' <summary>The value over the rows the view shows now.</summary>
        Public Function Calculate(view As ColumnView) As Object
            Dim vals As New List(Of Object)
            For h = 0 To view.DataRowCount - 1
                Dim v = view.GetRowCellValue(h, FieldName)
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then vals.Add(v)
            Next
            ' A Custom summary, like None, falls through to Nothing in this stub, with no event
            ' raised. The DevExpress grid instead gets a Custom summary's value from the view's
            ' CustomSummaryCalculate event.
            Select Case SummaryType
                Case SummaryItemType.Count : Return vals.Count
                Case SummaryItemType.Sum : Return vals.Sum(Function(x) Convert.ToDecimal(x))
                Case SummaryItemType.Average : Return If(vals.Count = 0, CObj(Nothing), vals.Average(Function(x) Convert.ToDecimal(x)))
                Case SummaryItemType.Min : Return If(vals.Count = 0, Nothing, vals.Min())
                Case SummaryItemType.Max : Return If(vals.Count = 0, Nothing, vals.Max())
            End Select
            Return Nothing
        End Function

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing Then Return ""
            If String.IsNullOrEmpty(DisplayFormat) Then Return Convert.ToString(value)
            If DisplayFormat.Contains("{") Then Return String.Format(DisplayFormat, value)
            Return String.Format("{0:" & DisplayFormat & "}", value)
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)
        Private ReadOnly _column As DevExpress.XtraGrid.Columns.GridColumn
        Public Sub New(column As DevExpress.XtraGrid.Columns.GridColumn)
            _column = column
        End Sub
        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                If String.IsNullOrEmpty(i.FieldName) Then i.FieldName = _column.FieldName
                Add(i)
            Next
        End Sub
    End Class

End Namespace
