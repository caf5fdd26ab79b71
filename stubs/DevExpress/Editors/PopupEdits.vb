' Stand-in for the DevExpress WinForms suite (not available here): the popup editors - the popup
' base (PopupBaseEdit), the lookup base over a DataSource (LookUpEditBase, also the base of the
' grid lookups), LookUpEdit, ComboBoxEdit, ImageComboBoxEdit, MRUEdit - with their repository
' items. The popup is a ToolStripDropDown under the editor.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls

    Public Enum PopupCloseMode
        Normal
        Cancel
        Immediate
        CloseUpKey
        ButtonClick
    End Enum

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, acceptValue As Boolean, closeMode As PopupCloseMode)
            Me.Value = value
            Me.AcceptValue = acceptValue
            Me.CloseMode = closeMode
        End Sub
        Public Property Value As Object
        Public Property AcceptValue As Boolean
        Public ReadOnly Property CloseMode As PopupCloseMode
    End Class

    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Enum ResizeMode
        [Default]
        NoResize
        FrameResize
        LiveResize
    End Enum

    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum

    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
        AutoFilter
        AutoSearch
    End Enum

    Public Enum PopupBorderStyles
        [Default]
        Simple
        Flat
        Style3D
        NoBorder
    End Enum

    Public Class ProcessNewValueEventArgs
        Inherits EventArgs
        Public Sub New(displayValue As Object)
            Me.DisplayValue = displayValue
        End Sub
        Public Property DisplayValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub ProcessNewValueEventHandler(sender As Object, e As ProcessNewValueEventArgs)

    ''' <summary>A column shown in a LookUpEdit's popup.</summary>
    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
            Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, width As Integer)
            Me.FieldName = fieldName
            Caption = fieldName
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType,
                       formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment)
            Me.New(fieldName, caption, width)
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType,
                       formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment,
                       sortOrder As DevExpress.Data.ColumnSortOrder, allowSort As DevExpress.Utils.DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
            Me.AllowSort = allowSort
        End Sub
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property FormatType As DevExpress.Utils.FormatType
        Public Property FormatString As String = ""
        Public Property Visible As Boolean = True
        Public Property Alignment As DevExpress.Utils.HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean

        Friend Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim f = TryCast(value, IFormattable)
            If FormatString <> "" AndAlso f IsNot Nothing Then Return f.ToString(FormatString, Nothing)
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LookUpColumnInfo)
        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c In columns
                Add(c)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public ReadOnly Property VisibleCount As Integer
            Get
                Return Me.Where(Function(c) c.Visible).Count()
            End Get
        End Property
    End Class

    ''' <summary>The items of a ComboBoxEdit.</summary>
    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Private _lock As Integer
        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(items As ICollection)
            BeginUpdate()
            For Each i In items
                Add(i)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _lock += 1
        End Sub

        Public Sub EndUpdate()
            If _lock > 0 Then _lock -= 1
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Sub OnChanged()
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub
    End Class

    ''' <summary>An item of an ImageComboBoxEdit: the text shown, the value kept and an image index.</summary>
    Public Class ImageComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(description As String)
            Me.Description = description
            Value = description
        End Sub
        Public Sub New(description As String, value As Object)
            Me.Description = description
            Me.Value = value
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.New(description, value)
            Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String, imageIndex As Integer)
            Me.New(description, CObj(description))
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits ComboBoxItemCollection
        Public Overloads Sub AddRange(items As ImageComboBoxItem())
            MyBase.AddRange(items)
        End Sub
        Public Overloads Sub Add(description As String, value As Object, imageIndex As Integer)
            Add(New ImageComboBoxItem(description, value, imageIndex))
        End Sub
        Public Function GetItem(value As Object) As ImageComboBoxItem
            For Each i In Me
                Dim ic = TryCast(i, ImageComboBoxItem)
                If ic IsNot Nothing AndAlso DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase.KeysEqual(ic.Value, value) Then Return ic
            Next
            Return Nothing
        End Function
    End Class

    Public Class AddingMRUItemEventArgs
        Inherits CancelEventArgs
        Public Sub New(item As Object)
            Me.Item = item
        End Sub
        Public Property Item As Object
    End Class

    Public Delegate Sub AddingMRUItemEventHandler(sender As Object, e As AddingMRUItemEventArgs)

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum PopupWidthMode
        [Default]
        ContentWidth
        UseEditorWidth
    End Enum

End Namespace

Namespace DevExpress.XtraEditors.Popup
    ''' <summary>The popup window base of the suite. The stand-in's popups are drop-downs, so the
    ''' remoting switch is kept only.</summary>
    Public Class SimplePopupBaseForm
        Inherits Form
        Public Shared Property ForceRemotingCompatibilityMode As Boolean
    End Class

    ''' <summary>Passed to LookUpEdit custom-draw handlers: the row drawn and its appearance.</summary>
    Public Class LookUpCustomDrawCellArgs
        Inherits EventArgs
        Public Sub New(row As Object, appearance As DevExpress.Utils.AppearanceObject)
            Me.Row = row
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Row As Object
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property Handled As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of every editor with a popup.</summary>
    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit

        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
        ''' <summary>
        ''' PopupResizeMode is only stored and copied by Assign, and PopupSizeable is never read.
        ''' The drop-down here has no size grip, unlike the suite's popups, which the user can
        ''' resize when these settings allow it.
        ''' </summary>
        Public Property PopupResizeMode As ResizeMode
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property PopupWidthMode As DevExpress.XtraEditors.PopupWidthMode
        Public Property PopupSizeable As Boolean = True
        Public Property ShowPopupShadow As Boolean = True
        Public Property ShowDropDown As Object
        ''' <summary>
        ''' This is never read here. The popup is toggled only by F4 or Alt+Down and by the popup
        ''' buttons, so changing this shortcut has no effect. In the suite, this key is the one that
        ''' opens and closes the popup.
        ''' </summary>
        Public Property CloseUpKey As DevExpress.Utils.KeyShortcut
        Public Property ImmediatePopup As Boolean
        Public Property DropDownRows As Integer = 7
        Public ReadOnly Property AppearanceDropDown As New DevExpress.Utils.AppearanceObject()

        Public Event QueryPopUp As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As EventHandler

        Friend Sub RaiseQueryPopUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Friend Sub RaisePopup(sender As Object, e As EventArgs)
            RaiseEvent Popup(sender, e)
        End Sub
        Friend Sub RaiseQueryCloseUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryCloseUp(sender, e)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
        Friend Sub RaiseClosed(sender As Object, e As EventArgs)
            RaiseEvent Closed(sender, e)
        End Sub

        ''' <summary>
        ''' Only PopupFormSize, PopupResizeMode, PopupWidthMode and DropDownRows are copied here, on
        ''' top of what the base copies. The suite's Assign copies all of an item's settings, so the
        ''' other popup settings of the source item are lost in this stub.
        ''' </summary>
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim p = TryCast(item, RepositoryItemPopupBase)
            If p Is Nothing Then Return
            PopupFormSize = p.PopupFormSize
            PopupResizeMode = p.PopupResizeMode
            PopupWidthMode = p.PopupWidthMode
            DropDownRows = p.DropDownRows
        End Sub
    End Class

    Public Class RepositoryItemPopupBaseAutoSearchEdit
        Inherits RepositoryItemPopupBase
        Public Property SearchMode As SearchMode = SearchMode.AutoComplete
        Public Property CaseSensitiveSearch As Boolean
        ''' <summary>
        ''' This is never read here. Typed text is matched only against each row's display text,
        ''' whereas in the suite this picks the popup column that incremental search looks in.
        ''' </summary>
        Public Property AutoSearchColumnIndex As Integer
    End Class

    ''' <summary>The settings of an editor that picks a row of a DataSource: the row's ValueMember is the
    ''' editor's value and its DisplayMember the text shown. Base of the LookUpEdit and grid lookup items.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBaseAutoSearchEdit

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Private _bindingList As IBindingList

        Public Sub New()
            NullText = "[EditValue is null]"
            TextEditStyle = TextEditStyles.Standard
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _bindingList IsNot Nothing Then RemoveHandler _bindingList.ListChanged, AddressOf DataListChanged
                _dataSource = value
                _bindingList = TryCast(GetListSource(), IBindingList)
                If _bindingList IsNot Nothing Then AddHandler _bindingList.ListChanged, AddressOf DataListChanged
                OnDataSourceChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property KeyMember As String = ""
        ''' <summary>
        ''' This is never read here. Column widths come from each column's Width or from an equal
        ''' share of the editor's width. In the suite, a best-fit mode sizes the columns, and with
        ''' BestFitResizePopup the popup as well, to their contents.
        ''' </summary>
        Public Property BestFitMode As BestFitMode
        ''' <summary>
        ''' This is never read here, so a value whose type differs from the ValueMember field never
        ''' throws. KeysEqual may even match it, for example an Integer 5 against a Decimal 5. In
        ''' the suite, setting this makes such a type mismatch raise an exception.
        ''' </summary>
        Public Property ThrowExceptionOnInvalidLookUpEditValueType As Boolean
        ''' <summary>
        ''' This is never read here. CalcPopupSize takes the popup's width from PopupFormSize, the
        ''' editor's width and the content's width, so setting this does not widen the popup as it
        ''' does in the suite.
        ''' </summary>
        Public Property PopupWidth As Integer
        Public Property HighlightedItemStyle As Object
        Public Property AllowFocusedRowChanged As Boolean

        Public Event ProcessNewValue As ProcessNewValueEventHandler

        Friend Sub RaiseProcessNewValue(sender As Object, e As ProcessNewValueEventArgs)
            RaiseEvent ProcessNewValue(sender, e)
        End Sub

        Private Sub DataListChanged(sender As Object, e As ListChangedEventArgs)
            OnPropertiesChanged()
        End Sub

        Protected Overridable Sub OnDataSourceChanged()
            OnPropertiesChanged()
        End Sub

        ''' <summary>The rows of the DataSource as a list (a DataTable gives its DefaultView's DataRowViews).</summary>
        Public Function GetListSource() As IList
            If _dataSource Is Nothing Then Return Nothing
            Try
                Return TryCast(ListBindingHelper.GetList(_dataSource), IList)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public ReadOnly Property ItemCount As Integer
            Get
                Dim l = GetListSource()
                Return If(l Is Nothing, 0, l.Count)
            End Get
        End Property

        Public Function GetDataSourceRowByIndex(index As Integer) As Object
            Dim l = GetListSource()
            If l Is Nothing OrElse index < 0 OrElse index >= l.Count Then Return Nothing
            Return l(index)
        End Function

        ''' <summary>A field of a row (DataRowView, DataRow or object); the row itself for an empty field name.</summary>
        Public Shared Function GetRowFieldValue(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(field) Then Return row
            Dim dr = TryCast(row, DataRow)
            If dr IsNot Nothing Then Return If(dr.Table.Columns.Contains(field), dr(field), Nothing)
            Dim pd = TypeDescriptor.GetProperties(row).Find(field, True)
            If pd Is Nothing Then Return Nothing
            Return pd.GetValue(row)
        End Function

        Public Function GetKeyValue(row As Object) As Object
            Return GetRowFieldValue(row, _valueMember)
        End Function

        Public Function GetDisplayValue(row As Object) As Object
            Return GetRowFieldValue(row, If(_displayMember <> "", _displayMember, _valueMember))
        End Function

        ''' <summary>Loose equality of key values, so an Integer key finds a Long or Decimal column value.</summary>
        Public Shared Function KeysEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse IsDBNull(a) Then Return b Is Nothing OrElse IsDBNull(b)
            If b Is Nothing OrElse IsDBNull(b) Then Return False
            If a.Equals(b) Then Return True
            If IsNumericType(a) AndAlso IsNumericType(b) Then
                Try
                    Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
                Catch ex As Exception
                    Return False
                End Try
            End If
            If TypeOf a Is String OrElse TypeOf b Is String Then
                Return String.Equals(Convert.ToString(a), Convert.ToString(b))
            End If
            Return False
        End Function

        Private Shared Function IsNumericType(o As Object) As Boolean
            Select Case Type.GetTypeCode(o.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Return True
            End Select
            Return False
        End Function

        Public Function GetIndexByKeyValue(keyValue As Object) As Integer
            Dim l = GetListSource()
            If l Is Nothing OrElse keyValue Is Nothing OrElse IsDBNull(keyValue) Then Return -1
            For i = 0 To l.Count - 1
                If KeysEqual(GetKeyValue(l(i)), keyValue) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The DataSource row whose ValueMember equals the value, or Nothing.</summary>
        Public Function GetRowByKeyValue(keyValue As Object) As Object
            Return GetDataSourceRowByIndex(GetIndexByKeyValue(keyValue))
        End Function

        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Return GetRowByKeyValue(keyValue)
        End Function

        Public Function GetDisplayValueByKeyValue(keyValue As Object) As Object
            Dim row = GetRowByKeyValue(keyValue)
            Return If(row Is Nothing, Nothing, GetDisplayValue(row))
        End Function

        ''' <summary>The row whose display text is the given text (case-insensitive); with partial, the first it begins.</summary>
        Public Function GetRowByDisplayText(text As String, allowPartial As Boolean) As Object
            Dim l = GetListSource()
            If l Is Nothing OrElse text Is Nothing Then Return Nothing
            Dim cmp = If(CaseSensitiveSearch, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            For Each row In l
                If String.Equals(GetRowText(row), text, cmp) Then Return row
            Next
            If allowPartial AndAlso text <> "" Then
                For Each row In l
                    If GetRowText(row).StartsWith(text, cmp) Then Return row
                Next
            End If
            Return Nothing
        End Function

        Public Function GetKeyValueByDisplayText(text As String) As Object
            Dim row = GetRowByDisplayText(text, False)
            Return If(row Is Nothing, Nothing, GetKeyValue(row))
        End Function

        ''' <summary>The text shown for a row.</summary>
        Public Function GetRowText(row As Object) As String
            Dim v = GetDisplayValue(row)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If DisplayFormat.FormatString <> "" Then Return DisplayFormat.GetDisplayText(v)
            Return Convert.ToString(v)
        End Function

        ''' <summary>The display text of the row whose key is the value; NullText for no value.</summary>
        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim row = GetRowByKeyValue(value)
            If row Is Nothing Then Return If(_dataSource Is Nothing, Convert.ToString(value), "")
            Return GetRowText(row)
        End Function

        Public Overrides Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return GetDisplayText(value)
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim l = TryCast(item, RepositoryItemLookUpEditBase)
            If l Is Nothing Then Return
            _displayMember = l.DisplayMember
            _valueMember = l.ValueMember
            DataSource = l.DataSource
            AddHandler ProcessNewValue, Sub(s, e) l.RaiseProcessNewValue(s, e)
        End Sub
    End Class

    ''' <summary>The settings of a LookUpEdit: the DataSource and the popup's columns.</summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New LookUpColumnInfoCollection()
        Public Property ShowHeader As Boolean = True
        ''' <summary>
        ''' ShowFooter, ShowLines and SortColumnIndex are only stored. The popup list has no footer,
        ''' draws no grid lines and keeps the DataSource order, whereas in the suite these settings
        ''' show a footer and grid lines and sort the rows by a column.
        ''' </summary>
        Public Property ShowFooter As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property SortColumnIndex As Integer
        Public Property UseDropDownRowsAsMaxCount As Boolean
        Public Property HeaderClickMode As Object
        Public Property AllowFocusedRowChangedInPopup As Boolean

        Public Event CustomDrawCell As EventHandler(Of DevExpress.XtraEditors.Popup.LookUpCustomDrawCellArgs)

        Friend Sub RaiseCustomDrawCell(sender As Object, e As DevExpress.XtraEditors.Popup.LookUpCustomDrawCellArgs)
            RaiseEvent CustomDrawCell(sender, e)
        End Sub

        ''' <summary>Makes one column per field of the DataSource.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            Dim l = GetListSource()
            If l Is Nothing Then Return
            For Each pd As PropertyDescriptor In ListBindingHelper.GetListItemProperties(l)
                Columns.Add(New LookUpColumnInfo(pd.Name, pd.DisplayName))
            Next
        End Sub

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "LookUpEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New LookUpEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim l = TryCast(item, RepositoryItemLookUpEdit)
            If l Is Nothing Then Return
            Columns.Clear()
            For Each c In l.Columns
                Columns.Add(c)
            Next
            ShowHeader = l.ShowHeader
            ShowFooter = l.ShowFooter
        End Sub
    End Class

    ''' <summary>The settings of a ComboBoxEdit: its items.</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBaseAutoSearchEdit

        Private ReadOnly _items As ComboBoxItemCollection

        Public Sub New()
            _items = CreateItemCollection()
            AddHandler _items.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Items As ComboBoxItemCollection
            Get
                Return _items
            End Get
        End Property
        ''' <summary>
        ''' This is only stored. The popup lists the items in collection order whatever it is set
        ''' to, unlike the suite, which shows the items sorted when it is True.
        ''' </summary>
        Public Property Sorted As Boolean
        Public Property UseCtrlScroll As Boolean
        ''' <summary>
        ''' This is never read here. Double-clicking the box does not step to the next item, as it
        ''' does in the suite when the text editor is disabled.
        ''' </summary>
        Public Property CycleOnDblClick As Boolean = True
        Public Property HighlightedItemStyle As Object

        Protected Overridable Function CreateItemCollection() As ComboBoxItemCollection
            Return New ComboBoxItemCollection()
        End Function

        Public Event SelectedIndexChanged As EventHandler

        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub

        ''' <summary>The text an item shows.</summary>
        Public Overridable Function GetItemText(item As Object) As String
            If item Is Nothing OrElse IsDBNull(item) Then Return ""
            Return If(DisplayFormat.FormatString <> "", DisplayFormat.GetDisplayText(item), Convert.ToString(item))
        End Function

        ''' <summary>The value an item stands for.</summary>
        Public Overridable Function GetItemValue(item As Object) As Object
            Return item
        End Function

        Public Function IndexOfValue(value As Object) As Integer
            For i = 0 To Items.Count - 1
                If RepositoryItemLookUpEditBase.KeysEqual(GetItemValue(Items(i)), value) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim i = IndexOfValue(value)
            If i >= 0 Then Return GetItemText(Items(i))
            Return MyBase.GetDisplayText(value)
        End Function

        Public Overrides Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return GetDisplayText(value)
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ComboBoxEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ComboBoxEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim c = TryCast(item, RepositoryItemComboBox)
            If c Is Nothing Then Return
            Items.BeginUpdate()
            Items.Clear()
            For Each i In c.Items
                Items.Add(i)
            Next
            Items.EndUpdate()
        End Sub
    End Class

    ''' <summary>The settings of an ImageComboBoxEdit: items with a description, a value and an image.</summary>
    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox

        Public Sub New()
            TextEditStyle = TextEditStyles.DisableTextEditor
        End Sub

        Public Shadows ReadOnly Property Items As ImageComboBoxItemCollection
            Get
                Return CType(MyBase.Items, ImageComboBoxItemCollection)
            End Get
        End Property

        Protected Overrides Function CreateItemCollection() As ComboBoxItemCollection
            Return New ImageComboBoxItemCollection()
        End Function

        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property GlyphAlignment As DevExpress.Utils.HorzAlignment

        Public Overrides Function GetItemText(item As Object) As String
            Dim ic = TryCast(item, ImageComboBoxItem)
            If ic IsNot Nothing Then Return ic.Description
            Return MyBase.GetItemText(item)
        End Function

        Public Overrides Function GetItemValue(item As Object) As Object
            Dim ic = TryCast(item, ImageComboBoxItem)
            If ic IsNot Nothing Then Return ic.Value
            Return item
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Dim i = IndexOfValue(value)
            If i >= 0 Then Return GetItemText(Items(i))
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Return ""
        End Function

        ''' <summary>The image of the item whose value is given, from SmallImages (an ImageList or ImageCollection).</summary>
        Public Function GetItemImage(value As Object) As Image
            Dim ic = Items.GetItem(value)
            If ic Is Nothing OrElse ic.ImageIndex < 0 Then Return Nothing
            Dim il = TryCast(SmallImages, ImageList)
            If il IsNot Nothing AndAlso ic.ImageIndex < il.Images.Count Then Return il.Images(ic.ImageIndex)
            Dim col = TryCast(SmallImages, DevExpress.Utils.ImageCollection)
            If col IsNot Nothing AndAlso ic.ImageIndex < col.Images.Count Then Return col.Images(ic.ImageIndex)
            Return Nothing
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ImageComboBoxEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ImageComboBoxEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim c = TryCast(item, RepositoryItemImageComboBox)
            If c IsNot Nothing Then SmallImages = c.SmallImages
        End Sub
    End Class

    ''' <summary>The settings of an MRUEdit: a combo box that remembers what the user typed.</summary>
    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
        Public Property MaxItemCount As Integer = 10
        ''' <summary>
        ''' This is never read here. The popup list offers no way to remove an item, whereas in the
        ''' suite this setting lets the user delete items from the drop-down.
        ''' </summary>
        Public Property AllowRemoveMRUItems As Boolean = True

        Public Event AddingMRUItem As AddingMRUItemEventHandler

        Friend Sub RaiseAddingMRUItem(sender As Object, e As AddingMRUItemEventArgs)
            RaiseEvent AddingMRUItem(sender, e)
        End Sub

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MRUEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New MRUEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>The base of editors with a popup: the combo (drop-down) button, F4 or Alt+Down open
    ''' the popup that CreatePopupControl makes; choosing in it closes it with a value (CloseUp),
    ''' which becomes EditValue when accepted.</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit

        Private _dropDown As PopupDropDown
        Private _closing As Boolean

        ''' <summary>The popup's window. Under Mono, Close alone leaves the message loop sending the keys to it
        ''' (and, once disposed, failing at the next click or modal dialog); it is closed as Escape closes it.
        ''' While it is open, a mouse press outside the editor and the popup dismisses it (Mono's AutoClose
        ''' misses clicks in the program); the press still goes on to its control.</summary>
        Private Class PopupDropDown
            Inherits ToolStripDropDown
            Implements IMessageFilter
            Public Editor As PopupBaseEdit
            Public Sub CloseAndRelease()
                If Not ProcessDialogKey(Keys.Escape) Then Close()
            End Sub
            Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Const WM_LBUTTONDOWN = &H201, WM_RBUTTONDOWN = &H204
                If m.Msg <> WM_LBUTTONDOWN AndAlso m.Msg <> WM_RBUTTONDOWN Then Return False
                Dim c = Control.FromChildHandle(m.HWnd)
                If Not (c Is Editor OrElse Editor.Contains(c) OrElse c Is Me OrElse Contains(c)) Then Editor.DropDownClosed(Me, Nothing)
                Return False
            End Function
        End Class

        Public Sub New()
            AddHandler MaskBox.KeyDown, AddressOf PopupKeyDown
            AddHandler MaskBox.MouseDown, AddressOf BoxMouseDown
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemPopupBase()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemPopupBase
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemPopupBase)
            End Get
        End Property

        Public Event QueryPopUp As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As EventHandler

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _dropDown IsNot Nothing
            End Get
        End Property

        ''' <summary>The control shown in the popup; Nothing shows no popup. Derived editors make it.</summary>
        Protected Overridable Function CreatePopupControl() As Control
            Return Nothing
        End Function

        ''' <summary>Called once the popup is shown, with the control CreatePopupControl made.</summary>
        Protected Overridable Sub OnPopupShown(popupControl As Control)
            popupControl.Focus()
        End Sub

        ''' <summary>The value the popup holds now (taken when it closes accepting).</summary>
        Protected Overridable Function GetPopupEditValue() As Object
            Return EditValue
        End Function

        ''' <summary>Whether a popup dismissed by a click elsewhere keeps what was chosen in it.</summary>
        Protected Overridable ReadOnly Property AcceptOnDismiss As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The size of the popup: PopupFormSize when set, else the content's size at least as wide as the editor.</summary>
        Protected Overridable Function CalcPopupSize(popupControl As Control) As Size
            Dim s = Properties.PopupFormSize
            If s.Width <= 0 Then s.Width = If(Properties.PopupWidthMode = PopupWidthMode.ContentWidth, Math.Max(popupControl.Width, 60), Math.Max(Width, popupControl.Width))
            If s.Height <= 0 Then s.Height = Math.Max(popupControl.Height, 20)
            If Properties.PopupFormMinSize.Width > s.Width Then s.Width = Properties.PopupFormMinSize.Width
            If Properties.PopupFormMinSize.Height > s.Height Then s.Height = Properties.PopupFormMinSize.Height
            Return s
        End Function

        Public Overrides Sub ShowPopup()
            If IsPopupOpen OrElse Not Enabled Then Return
            Dim q As New CancelEventArgs()
            RaiseEvent QueryPopUp(Me, q)
            Properties.RaiseQueryPopUp(Me, q)
            If q.Cancel Then Return
            Dim content = CreatePopupControl()
            If content Is Nothing Then Return
            Dim size = CalcPopupSize(content)
            content.Size = size
            Dim host As New ToolStripControlHost(content) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty, .Size = size}
            _dropDown = New PopupDropDown() With {.Editor = Me, .AutoSize = False, .Padding = Padding.Empty, .Margin = Padding.Empty, .Size = New Size(size.Width + 2, size.Height + 2)}
            _dropDown.Items.Add(host)
            AddHandler _dropDown.Closed, AddressOf DropDownClosed
            ' The popup closes with the editor's form.
            Dim form = FindForm()
            If form IsNot Nothing Then
                Dim formHidden As EventHandler = Sub(s, e) If Not form.Visible Then ClosePopupCore(False, EditValue, PopupCloseMode.Immediate)
                AddHandler form.VisibleChanged, formHidden
                AddHandler _dropDown.Closed, Sub(s, e) RemoveHandler form.VisibleChanged, formHidden
            End If
            _dropDown.Show(Me, New Point(0, Height))
            Application.AddMessageFilter(_dropDown)
            RaiseEvent Popup(Me, EventArgs.Empty)
            Properties.RaisePopup(Me, EventArgs.Empty)
            OnPopupShown(content)
        End Sub

        ''' <summary>Closes the popup accepting what it holds.</summary>
        Public Overrides Sub ClosePopup()
            ClosePopupCore(True, GetPopupEditValue(), PopupCloseMode.Normal)
        End Sub

        Public Overrides Sub CancelPopup()
            ClosePopupCore(False, EditValue, PopupCloseMode.Cancel)
        End Sub

        ''' <summary>Closes the popup with the value the user chose in it.</summary>
        Protected Sub ClosePopupWithValue(value As Object)
            ClosePopupCore(True, value, PopupCloseMode.Normal)
        End Sub

        Protected Sub ClosePopupCore(accept As Boolean, value As Object, mode As PopupCloseMode)
            If _dropDown Is Nothing OrElse _closing Then Return
            Dim q As New CancelEventArgs()
            RaiseEvent QueryCloseUp(Me, q)
            Properties.RaiseQueryCloseUp(Me, q)
            If q.Cancel AndAlso mode <> PopupCloseMode.Immediate Then Return
            _closing = True
            Dim dd = _dropDown
            _dropDown = Nothing
            Try
                ReleaseDropDown(dd)
            Finally
                _closing = False
            End Try
            Dim e As New CloseUpEventArgs(value, accept AndAlso Not Properties.ReadOnly, mode)
            RaiseEvent CloseUp(Me, e)
            Properties.RaiseCloseUp(Me, e)
            If e.AcceptValue Then AcceptPopupValue(e.Value)
            RaiseEvent Closed(Me, EventArgs.Empty)
            Properties.RaiseClosed(Me, EventArgs.Empty)
            If MaskBox.Visible AndAlso MaskBox.CanFocus Then MaskBox.Focus()
        End Sub

        ''' <summary>Puts an accepted popup value into EditValue.</summary>
        Protected Overridable Sub AcceptPopupValue(value As Object)
            EditValue = value
        End Sub

        Private Sub ReleaseDropDown(dd As PopupDropDown)
            Application.RemoveMessageFilter(dd)
            RemoveHandler dd.Closed, AddressOf DropDownClosed
            dd.CloseAndRelease()
            dd.Dispose()
        End Sub

        Private Sub DropDownClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            If _closing OrElse _dropDown Is Nothing Then Return
            ClosePopupCore(AcceptOnDismiss, If(AcceptOnDismiss, GetPopupEditValue(), EditValue), PopupCloseMode.Immediate)
        End Sub

        Protected Overrides Function IsPopupButton(b As EditorButton) As Boolean
            Return b.Kind = ButtonPredefines.Combo OrElse b.Kind = ButtonPredefines.DropDown
        End Function

        Protected Overrides Sub PerformButtonClick(button As EditorButton)
            MyBase.PerformButtonClick(button)
            If IsPopupButton(button) AndAlso Not Properties.ReadOnly Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End If
        End Sub

        Private Sub PopupKeyDown(sender As Object, e As KeyEventArgs)
            If Properties.ReadOnly Then Return
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape AndAlso IsPopupOpen Then
                CancelPopup()
                e.Handled = True
            End If
        End Sub

        Private Sub BoxMouseDown(sender As Object, e As MouseEventArgs)
            If Properties.ReadOnly OrElse e.Button <> MouseButtons.Left Then Return
            If Properties.TextEditStyle <> TextEditStyles.Standard OrElse Properties.ImmediatePopup Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _dropDown IsNot Nothing Then
                ReleaseDropDown(_dropDown)
                _dropDown = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>A list made for a popup: single selection, full row, closes on click or Enter.</summary>
        Protected Function CreatePopupListView(columns As IList(Of String), showHeader As Boolean,
                                                 rows As IList(Of String()), selectedIndex As Integer,
                                                 onChoose As Action(Of Integer)) As ListView
            Dim rowsShown = Math.Max(1, Math.Min(Math.Max(Properties.DropDownRows, 1), Math.Max(rows.Count, 1)))
            Dim scrolls = rows.Count > rowsShown
            ' Without a header, Mono shows a horizontal scroll bar with the vertical one: a list that scrolls keeps its header.
            Dim lv As New ListView() With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Font = Font,
                                           .HeaderStyle = If(showHeader OrElse scrolls, ColumnHeaderStyle.Nonclickable, ColumnHeaderStyle.None)}
            For Each c In columns
                lv.Columns.Add(c, Math.Max(60, Width \ Math.Max(1, columns.Count)))
            Next
            For Each r In rows
                lv.Items.Add(New ListViewItem(r))
            Next
            ' Sized from its first row, in the editor's font (the drop-down would give it its own larger one).
            Dim first = If(lv.Items.Count > 0, lv.GetItemRect(0), New Rectangle(0, 0, 0, lv.Font.Height + 3))
            lv.Size = New Size(Math.Max(Width, 60 * columns.Count), first.Top + rowsShown * first.Height + lv.Height - lv.ClientSize.Height)
            ' The columns share the width inside the border and the scroll bar, in proportion to the widths they have.
            AddHandler lv.HandleCreated, Sub()
                                             Dim w = lv.ClientSize.Width - If(scrolls, SystemInformation.VerticalScrollBarWidth, 0)
                                             Dim total = Math.Max(1, lv.Columns.Cast(Of ColumnHeader)().Sum(Function(c) c.Width))
                                             For Each c As ColumnHeader In lv.Columns
                                                 c.Width = c.Width * w \ total
                                             Next
                                         End Sub
            If selectedIndex >= 0 AndAlso selectedIndex < lv.Items.Count Then
                lv.Items(selectedIndex).Selected = True
                lv.Items(selectedIndex).Focused = True
                If scrolls Then lv.EnsureVisible(selectedIndex)
            End If
            AddHandler lv.MouseClick, Sub(s, e)
                                          Dim hit = lv.HitTest(e.Location)
                                          If hit.Item IsNot Nothing Then onChoose(hit.Item.Index)
                                      End Sub
            AddHandler lv.KeyDown, Sub(s, e)
                                       If e.KeyCode = Keys.Enter AndAlso lv.SelectedIndices.Count > 0 Then
                                           onChoose(lv.SelectedIndices(0))
                                           e.Handled = True
                                       ElseIf e.KeyCode = Keys.Escape Then
                                           CancelPopup()
                                           e.Handled = True
                                       End If
                                   End Sub
            Return lv
        End Function
    End Class

    ''' <summary>The base of editors that pick a row of Properties.DataSource: EditValue is the row's
    ''' ValueMember, the box shows its DisplayMember. Typed text picks the row it names (or begins)
    ''' when the user leaves the box or presses Enter; an unknown text raises ProcessNewValue.</summary>
    Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Public Sub New()
            AddHandler MaskBox.KeyDown, AddressOf LookUpKeyDown
            AddHandler MaskBox.Leave, Sub(s, e) CommitTypedText()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase)
            End Get
        End Property

        Public Event ProcessNewValue As ProcessNewValueEventHandler

        ''' <summary>The DataSource row of the current value (a DataRowView for a DataTable), or Nothing.</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetRowByKeyValue(EditValue)
        End Function

        ''' <summary>Typing is kept in the box until the user leaves it or presses Enter.</summary>
        Protected Overrides Sub OnUserTextChanged(text As String)
            _typed = True
        End Sub

        Private _typed As Boolean

        Protected Overrides Function GetBoxText() As String
            If MaskBox.Focused Then Return Properties.GetEditText(EditValue)
            Return GetDisplayTextCore()
        End Function

        Protected Overrides Function GetDisplayTextCore() As String
            Return Properties.GetDisplayText(EditValue)
        End Function

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim row = Properties.GetRowByDisplayText(value, False)
                EditValue = If(row Is Nothing, Nothing, Properties.GetKeyValue(row))
            End Set
        End Property

        ''' <summary>The text the user typed picks the row it names or begins; empty text clears the value.</summary>
        Protected Sub CommitTypedText()
            If Not _typed Then Return
            _typed = False
            Dim t = MaskBox.Text
            If t.Trim() = "" Then
                If Properties.AllowNullInput <> DevExpress.Utils.DefaultBoolean.False Then EditValue = Nothing
                ShowValue()
                Return
            End If
            Dim row = Properties.GetRowByDisplayText(t, Properties.SearchMode <> SearchMode.OnlyInPopup)
            If row Is Nothing Then
                Dim e As New ProcessNewValueEventArgs(t)
                RaiseEvent ProcessNewValue(Me, e)
                Properties.RaiseProcessNewValue(Me, e)
                If e.Handled Then row = Properties.GetRowByDisplayText(Convert.ToString(e.DisplayValue), False)
            End If
            If row IsNot Nothing Then EditValue = Properties.GetKeyValue(row)
            ShowValue()
        End Sub

        Private Sub LookUpKeyDown(sender As Object, e As KeyEventArgs)
            If e.Handled OrElse Properties.ReadOnly Then Return
            If e.KeyCode = Keys.Enter Then
                CommitTypedText()
            ElseIf (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) AndAlso Not e.Alt AndAlso Not IsPopupOpen Then
                Dim n = Properties.ItemCount
                If n = 0 Then Return
                Dim i = Properties.GetIndexByKeyValue(EditValue) + If(e.KeyCode = Keys.Down, 1, -1)
                If i < 0 OrElse i >= n Then Return
                EditValue = Properties.GetKeyValue(Properties.GetDataSourceRowByIndex(i))
                e.Handled = True
            ElseIf e.KeyCode = Keys.Delete AndAlso e.Control AndAlso Properties.AllowNullInput <> DevExpress.Utils.DefaultBoolean.False Then
                EditValue = Nothing
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub AcceptPopupValue(value As Object)
            _typed = False
            EditValue = value
            ShowValue()
        End Sub
    End Class

    ''' <summary>An editor that picks a row of a DataSource from a drop-down list of its columns.</summary>
    Public Class LookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
            End Get
        End Property

        Public Event CustomDrawCell As EventHandler(Of DevExpress.XtraEditors.Popup.LookUpCustomDrawCellArgs)

        Public ReadOnly Property ItemIndex As Integer
            Get
                Return Properties.GetIndexByKeyValue(EditValue)
            End Get
        End Property

        ''' <summary>A list of the DataSource rows through the visible columns (the DisplayMember when none).</summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim p = Properties
            Dim list = p.GetListSource()
            If list Is Nothing Then Return Nothing
            Dim cols As List(Of DevExpress.XtraEditors.Controls.LookUpColumnInfo) = p.Columns.Where(Function(c) c.Visible).ToList()
            If cols.Count = 0 Then cols.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(If(p.DisplayMember <> "", p.DisplayMember, p.ValueMember)))
            Dim rows As New List(Of String())
            For Each row In list
                rows.Add(cols.Select(Function(c) c.Format(DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase.GetRowFieldValue(row, c.FieldName))).ToArray())
            Next
            Dim lv = CreatePopupListView(cols.Select(Function(c) c.Caption).ToList(), p.ShowHeader, rows, p.GetIndexByKeyValue(EditValue),
                                         Sub(i) ClosePopupWithValue(p.GetKeyValue(list(i))))
            ' Row colours chosen by the code's custom-draw handlers.
            For i = 0 To lv.Items.Count - 1
                ' The event is raised once per row, before the list is shown. Only the fore and
                ' back colours a handler puts into the appearance are applied, and Handled is
                ' ignored. In the suite, the event comes for each cell as it is painted, and a
                ' handler that sets Handled draws that cell itself.
                Dim a As New DevExpress.Utils.AppearanceObject()
                Dim e As New DevExpress.XtraEditors.Popup.LookUpCustomDrawCellArgs(list(i), a)
                RaiseEvent CustomDrawCell(Me, e)
                p.RaiseCustomDrawCell(Me, e)
                If a.ForeColor <> Color.Empty Then lv.Items(i).ForeColor = a.ForeColor
                If a.BackColor <> Color.Empty Then lv.Items(i).BackColor = a.BackColor
            Next
            For i = 0 To cols.Count - 1
                If cols(i).Width > 20 Then lv.Columns(i).Width = Math.Max(cols(i).Width, 40)
            Next
            Return lv
        End Function
    End Class

    ''' <summary>A text editor with a drop-down list of items; EditValue is the chosen item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Private _lastIndex As Integer = -1

        Public Sub New()
            AddHandler MaskBox.KeyDown, AddressOf ComboKeyDown
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemComboBox)
            End Get
        End Property

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Property SelectedIndex As Integer
            Get
                Return Properties.IndexOfValue(EditValue)
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Properties.Items.Count Then
                    EditValue = Nothing
                Else
                    EditValue = Properties.GetItemValue(Properties.Items(value))
                End If
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, Properties.Items(i), EditValue)
            End Get
            Set(value As Object)
                EditValue = Properties.GetItemValue(value)
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Function GetDisplayTextCore() As String
            Return If(EditValue Is Nothing OrElse IsDBNull(EditValue), "", Properties.GetDisplayText(EditValue))
        End Function

        Protected Overrides Function CreatePopupControl() As Control
            Dim p = Properties
            If p.Items.Count = 0 Then Return Nothing
            Dim items = p.Items.ToList()
            Dim rows = items.Select(Function(i) New String() {p.GetItemText(i)}).ToList()
            Dim lv = CreatePopupListView(New String() {""}, False, rows, SelectedIndex,
                                         Sub(i) ClosePopupWithValue(p.GetItemValue(items(i))))
            Return lv
        End Function

        Private Sub ComboKeyDown(sender As Object, e As KeyEventArgs)
            If e.Handled OrElse Properties.ReadOnly OrElse IsPopupOpen OrElse e.Alt Then Return
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                Dim i = SelectedIndex + If(e.KeyCode = Keys.Down, 1, -1)
                If i >= 0 AndAlso i < Properties.Items.Count Then SelectedIndex = i
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>A combo box whose items carry a description, a value and an image; EditValue is the item's value.</summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            End Get
        End Property

        Protected Overrides Function ParseText(text As String, ByRef ok As Boolean) As Object
            For Each i In Properties.Items
                Dim ic = TryCast(i, DevExpress.XtraEditors.Controls.ImageComboBoxItem)
                If ic IsNot Nothing AndAlso String.Equals(ic.Description, text, StringComparison.OrdinalIgnoreCase) Then
                    ok = True
                    Return ic.Value
                End If
            Next
            ok = text = ""
            Return Nothing
        End Function
    End Class

    ''' <summary>A combo box that adds each new text the user enters to its items (most recent first).</summary>
    Public Class MRUEdit
        Inherits ComboBoxEdit

        Public Sub New()
            AddHandler MaskBox.Leave, Sub(s, e) AddCurrentToItems()
            AddHandler MaskBox.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then AddCurrentToItems()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit)
            End Get
        End Property

        Public Event AddingMRUItem As AddingMRUItemEventHandler

        Private Sub AddCurrentToItems()
            Dim v = EditValue
            If v Is Nothing OrElse IsDBNull(v) OrElse Convert.ToString(v).Trim() = "" Then Return
            Dim i = Properties.IndexOfValue(v)
            If i = 0 Then Return
            Dim e As New AddingMRUItemEventArgs(v)
            RaiseEvent AddingMRUItem(Me, e)
            Properties.RaiseAddingMRUItem(Me, e)
            If e.Cancel Then Return
            Properties.Items.BeginUpdate()
            If i > 0 Then Properties.Items.RemoveAt(i)
            Properties.Items.Insert(0, e.Item)
            While Properties.MaxItemCount > 0 AndAlso Properties.Items.Count > Properties.MaxItemCount
                Properties.Items.RemoveAt(Properties.Items.Count - 1)
            End While
            Properties.Items.EndUpdate()
        End Sub
    End Class

End Namespace
