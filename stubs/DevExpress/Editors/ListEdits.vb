' Stand-in for the DevExpress WinForms suite (not available here): the list editors - ListBoxControl,
' CheckedListBoxControl, CheckedComboBoxEdit, TokenEdit - on WinForms list boxes, with their items
' and repository items.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>An item of a checked list: its value, the text shown and whether it is checked.</summary>
    Public Class CheckedListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, checkState As CheckState)
            Me.New(value, description)
            Me.CheckState = checkState
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value
            CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        ''' <summary>The data row the item was made from, when it came from a DataSource.</summary>
        Public Property Row As Object

        Public ReadOnly Property Checked As Boolean
            Get
                Return CheckState = CheckState.Checked
            End Get
        End Property

        Public Overrides Function ToString() As String
            If Description IsNot Nothing Then Return Description
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits ComboBoxItemCollection

        Public Overloads Sub Add(value As Object, description As String)
            Add(New CheckedListBoxItem(value, description))
        End Sub

        Public Overloads Sub Add(value As Object, description As String, checkState As CheckState, enabled As Boolean)
            Add(New CheckedListBoxItem(value, description, checkState) With {.Enabled = enabled})
        End Sub

        Public Overloads Sub Add(value As Object, isChecked As Boolean)
            Add(New CheckedListBoxItem(value, isChecked))
        End Sub

        Public Overloads Sub AddRange(items As CheckedListBoxItem())
            MyBase.AddRange(items)
        End Sub

        Default Public Overloads Property Item(index As Integer) As CheckedListBoxItem
            Get
                Return AsItem(MyBase.Item(index))
            End Get
            Set(value As CheckedListBoxItem)
                MyBase.Item(index) = value
            End Set
        End Property

        ''' <summary>The entry as a CheckedListBoxItem (plain objects are wrapped once, in place).</summary>
        Private Function AsItem(o As Object) As CheckedListBoxItem
            Dim c = TryCast(o, CheckedListBoxItem)
            If c IsNot Nothing Then Return c
            Dim i = IndexOf(o)
            c = New CheckedListBoxItem(o)
            If i >= 0 Then Items(i) = c
            Return c
        End Function

        Public Function AllItems() As List(Of CheckedListBoxItem)
            Dim l As New List(Of CheckedListBoxItem)
            For i = 0 To Count - 1
                l.Add(Item(i))
            Next
            Return l
        End Function

        ''' <summary>The values of the checked items.</summary>
        Public Function GetCheckedValues() As List(Of Object)
            Return AllItems().Where(Function(c) c.CheckState = CheckState.Checked).Select(Function(c) c.Value).ToList()
        End Function

        Public ReadOnly Property CheckedCount As Integer
            Get
                Return AllItems().Where(Function(c) c.CheckState = CheckState.Checked).Count()
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum TokenEditMode
        [Default]
        Manual
        TokenList
    End Enum

    Public Enum TokenEditCheckMode
        [Default]
        [Single]
        Multiple
    End Enum

    Public Class TokenEditValidateTokenEventArgs
        Inherits EventArgs
        Public Sub New(description As String)
            Me.Description = description
            Value = description
        End Sub
        Public ReadOnly Property Description As String
        Public Property Value As Object
        Public Property IsValid As Boolean
    End Class

    Public Delegate Sub TokenEditValidateTokenEventHandler(sender As Object, e As TokenEditValidateTokenEventArgs)

    Public Class TokenEditToken
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class TokenEditTokenCollection
        Inherits System.Collections.ObjectModel.Collection(Of TokenEditToken)
        Private _lock As Integer
        Public Event CollectionChanged As EventHandler

        Public Sub AddToken(description As String, value As Object)
            If FindByValue(value) IsNot Nothing Then Return
            Add(New TokenEditToken(value, description))
        End Sub

        Public Sub AddToken(value As Object)
            AddToken(Convert.ToString(value), value)
        End Sub

        Public Function FindByValue(value As Object) As TokenEditToken
            Return Me.FirstOrDefault(Function(t) RepositoryItemLookUpEditBase.KeysEqual(t.Value, value))
        End Function

        Public Function FindByDescription(text As String) As TokenEditToken
            Return Me.FirstOrDefault(Function(t) String.Equals(t.Description, text, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub BeginUpdate()
            _lock += 1
        End Sub

        Public Sub EndUpdate()
            If _lock > 0 Then _lock -= 1
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TokenEditToken)
            MyBase.InsertItem(index, item)
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ViewInfo
    Public Enum TokenEditHitTest
        None
        Token
        GlyphButton
        Editor
    End Enum

    Public Class TokenEditHitInfo
        Public Sub New(hitTest As TokenEditHitTest, point As Point)
            Me.HitTest = hitTest
            HitPoint = point
        End Sub
        Public ReadOnly Property HitTest As TokenEditHitTest
        Public ReadOnly Property HitPoint As Point
        Public ReadOnly Property InToken As Boolean
            Get
                Return HitTest = TokenEditHitTest.Token
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of a CheckedComboBoxEdit: its items, filled from DataSource when one is set.</summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""

        Public Sub New()
            TextEditStyle = TextEditStyles.DisableTextEditor
        End Sub

        Public ReadOnly Property Items As New CheckedListBoxItemCollection()
        Public Property SeparatorChar As Char = ","c
        Public Property SelectAllItemVisible As Boolean = True
        Public Property SelectAllItemCaption As String = "(Select All)"
        Public Property ShowButtons As Boolean = True
        Public Property AllowMultiSelect As Boolean
        Public Property IncrementalSearch As Boolean
        ''' <summary>
        ''' Never read: EditValue stays the separator-joined string in this stub, while in
        ''' DevExpress setting this to a list type makes EditValue a list of the checked values.
        ''' </summary>
        Public Property EditValueType As Object

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                FillItemsFromDataSource()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                FillItemsFromDataSource()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                FillItemsFromDataSource()
            End Set
        End Property

        ''' <summary>The items (those of the DataSource when bound).</summary>
        Public Function GetItems() As CheckedListBoxItemCollection
            Return Items
        End Function

        Private Sub FillItemsFromDataSource()
            If _dataSource Is Nothing Then Return
            Dim list = TryCast(ListBindingHelper.GetList(_dataSource), IList)
            If list Is Nothing Then Return
            Dim wasChecked = Items.GetCheckedValues()
            Items.BeginUpdate()
            Items.Clear()
            For Each row In list
                Dim v = RepositoryItemLookUpEditBase.GetRowFieldValue(row, _valueMember)
                Dim d = RepositoryItemLookUpEditBase.GetRowFieldValue(row, If(_displayMember <> "", _displayMember, _valueMember))
                Dim c As New CheckedListBoxItem(v, Convert.ToString(d)) With {.Row = row}
                If wasChecked.Any(Function(w) RepositoryItemLookUpEditBase.KeysEqual(w, v)) Then c.CheckState = CheckState.Checked
                Items.Add(c)
            Next
            Items.EndUpdate()
            OnPropertiesChanged()
        End Sub

        ''' <summary>The text shown for a value string: the descriptions of the items it names.</summary>
        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim parts = SplitValue(value)
            Dim texts As New List(Of String)
            For Each p In parts
                Dim it = Items.AllItems().FirstOrDefault(Function(i) String.Equals(Convert.ToString(i.Value), p))
                texts.Add(If(it Is Nothing, p, it.ToString()))
            Next
            Return String.Join(SeparatorChar & " ", texts)
        End Function

        Friend Function SplitValue(value As Object) As List(Of String)
            If value Is Nothing OrElse IsDBNull(value) Then Return New List(Of String)
            Dim list = TryCast(value, IEnumerable)
            If list IsNot Nothing AndAlso Not TypeOf value Is String Then
                Return list.Cast(Of Object)().Select(Function(o) Convert.ToString(o)).ToList()
            End If
            Return Convert.ToString(value).Split(SeparatorChar).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function

        ''' <summary>The value string of the checked items.</summary>
        Friend Function CheckedValueString() As String
            Return String.Join(SeparatorChar & " ", Items.GetCheckedValues().Select(Function(v) Convert.ToString(v)))
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckedComboBoxEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New CheckedComboBoxEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

    ''' <summary>The settings of a TokenEdit: the known tokens and how typed tokens are taken.</summary>
    Public Class RepositoryItemTokenEdit
        Inherits RepositoryItemPopupBase

        Public Sub New()
            AddHandler Tokens.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Tokens As New TokenEditTokenCollection()
        Public ReadOnly Property Separators As New List(Of String)
        Public Property EditMode As TokenEditMode
        Public Property CheckMode As TokenEditCheckMode
        Public Property DeleteTokenOnGlyphClick As DevExpress.Utils.DefaultBoolean
        Public Property EditValueSeparatorChar As Char = ","c
        Public Property EditValueType As Object
        Public Property MaxExpandLines As Integer
        Public Property DropDownShowMode As Object

        Public Event ValidateToken As TokenEditValidateTokenEventHandler

        Friend Sub RaiseValidateToken(sender As Object, e As TokenEditValidateTokenEventArgs)
            RaiseEvent ValidateToken(sender, e)
        End Sub

        Friend Function SplitValue(value As Object) As List(Of String)
            If value Is Nothing OrElse IsDBNull(value) Then Return New List(Of String)
            Return Convert.ToString(value).Split(EditValueSeparatorChar).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Dim texts = SplitValue(value).Select(Function(v)
                                                     Dim t = Tokens.FindByValue(v)
                                                     Return If(t Is Nothing, v, t.Description)
                                                 End Function)
            Return String.Join(EditValueSeparatorChar & " ", texts)
        End Function

        Public Overrides Function GetEditText(value As Object) As String
            Return GetDisplayText(value)
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TokenEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New TokenEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim t = TryCast(item, RepositoryItemTokenEdit)
            If t Is Nothing Then Return
            EditMode = t.EditMode
            CheckMode = t.CheckMode
            EditValueSeparatorChar = t.EditValueSeparatorChar
            DeleteTokenOnGlyphClick = t.DeleteTokenOnGlyphClick
            Separators.Clear()
            Separators.AddRange(t.Separators)
            Tokens.BeginUpdate()
            Tokens.Clear()
            For Each tk In t.Tokens
                Tokens.Add(New TokenEditToken(tk.Value, tk.Description))
            Next
            Tokens.EndUpdate()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>The base of the list boxes: a WinForms list box showing the DataSource rows (through
    ''' DisplayMember) or the Items; selection and events come from the inner list.</summary>
    Public Class BaseListBoxControl
        Inherits Control
        Implements ISupportInitialize

        Protected ReadOnly InnerList As ListBox
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Private _rows As New List(Of Object)
        Private _lock As Integer
        Private _bindingList As IBindingList

        Public Sub New()
            Me.New(New ListBox())
        End Sub

        Protected Sub New(inner As ListBox)
            InnerList = inner
            InnerList.Dock = DockStyle.Fill
            InnerList.IntegralHeight = False
            Controls.Add(InnerList)
            AddHandler Items.CollectionChanged, Sub(s, e) If _dataSource Is Nothing Then Refill()
            AddHandler InnerList.SelectedIndexChanged, Sub(s, e)
                                                           OnSelectedIndexChanged(EventArgs.Empty)
                                                       End Sub
            AddHandler InnerList.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler InnerList.Click, Sub(s, e) OnClick(e)
            AddHandler InnerList.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler InnerList.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler InnerList.MouseUp, Sub(s, e) OnMouseUp(e)
            Size = New Size(120, 95)
        End Sub

        Public ReadOnly Property Items As New ComboBoxItemCollection()
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property StyleController As Object
        ''' <summary>
        ''' HotTrackItems, HighlightedItemStyle and ItemAutoHeight are stored but never read in this
        ''' stub, so no item is highlighted under the mouse, unlike DevExpress, where HotTrackItems
        ''' does that.
        ''' </summary>
        Public Property HotTrackItems As Boolean
        Public Property HighlightedItemStyle As Object
        Public Property ItemAutoHeight As Boolean

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Protected Overridable Sub OnSelectedIndexChanged(e As EventArgs)
            RaiseEvent SelectedIndexChanged(Me, e)
            RaiseEvent SelectedValueChanged(Me, e)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _bindingList IsNot Nothing Then RemoveHandler _bindingList.ListChanged, AddressOf DataListChanged
                _dataSource = value
                _bindingList = TryCast(If(value Is Nothing, Nothing, ListBindingHelper.GetList(value)), IBindingList)
                If _bindingList IsNot Nothing Then AddHandler _bindingList.ListChanged, AddressOf DataListChanged
                Refill()
            End Set
        End Property

        Private Sub DataListChanged(sender As Object, e As ListChangedEventArgs)
            Refill()
        End Sub

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                Refill()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                Refill()
            End Set
        End Property

        Public Property SelectionMode As SelectionMode
            Get
                Return InnerList.SelectionMode
            End Get
            Set(value As SelectionMode)
                InnerList.SelectionMode = value
            End Set
        End Property

        Public Property MultiColumn As Boolean
            Get
                Return InnerList.MultiColumn
            End Get
            Set(value As Boolean)
                InnerList.MultiColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Stored but never read, so rows keep their source order in this stub, unlike DevExpress,
        ''' where SortOrder sorts the shown items.
        ''' </summary>
        Public Property SortOrder As SortOrder

        ''' <summary>The shown entry of a row: the row with its text.</summary>
        Protected Class Entry
            Public Sub New(row As Object, text As String)
                Me.Row = row
                Me.Text = text
            End Sub
            Public ReadOnly Row As Object
            Public ReadOnly Text As String
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>Shows the rows again (after the DataSource, members or Items changed).</summary>
        Protected Overridable Sub Refill()
            Dim keep = SelectedIndex
            _rows = New List(Of Object)
            If _dataSource IsNot Nothing Then
                Dim list = TryCast(ListBindingHelper.GetList(_dataSource), IList)
                If list IsNot Nothing Then
                    For Each r In list
                        _rows.Add(r)
                    Next
                End If
            Else
                _rows.AddRange(Items)
            End If
            If IsUpdating Then Return
            InnerList.BeginUpdate()
            InnerList.Items.Clear()
            For Each r In _rows
                InnerList.Items.Add(New Entry(r, GetItemText(r)))
            Next
            InnerList.EndUpdate()
            If keep >= 0 AndAlso keep < InnerList.Items.Count AndAlso InnerList.SelectionMode <> SelectionMode.None Then InnerList.SelectedIndex = keep
        End Sub

        ''' <summary>Between BeginUpdate and EndUpdate the rows are read but not yet shown.</summary>
        Protected ReadOnly Property IsUpdating As Boolean
            Get
                Return _lock > 0
            End Get
        End Property

        Public ReadOnly Property ItemCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        ''' <summary>The row (or item) at the index.</summary>
        Public Function GetItem(index As Integer) As Object
            Return If(index >= 0 AndAlso index < _rows.Count, _rows(index), Nothing)
        End Function

        Public Overridable Function GetItemValue(index As Integer) As Object
            Dim r = GetItem(index)
            If _dataSource Is Nothing OrElse _valueMember = "" Then Return r
            Return RepositoryItemLookUpEditBase.GetRowFieldValue(r, _valueMember)
        End Function

        Public Overridable Function GetItemText(index As Integer) As String
            Return GetItemText(GetItem(index))
        End Function

        Protected Overridable Function GetItemText(row As Object) As String
            If row Is Nothing Then Return ""
            If _dataSource IsNot Nothing AndAlso (_displayMember <> "" OrElse _valueMember <> "") Then
                Return Convert.ToString(RepositoryItemLookUpEditBase.GetRowFieldValue(row, If(_displayMember <> "", _displayMember, _valueMember)))
            End If
            Return Convert.ToString(row)
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return InnerList.SelectedIndex
            End Get
            Set(value As Integer)
                InnerList.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return GetItem(SelectedIndex)
            End Get
            Set(value As Object)
                SelectedIndex = _rows.IndexOf(value)
            End Set
        End Property

        Public Property SelectedValue As Object
            Get
                Return GetItemValue(SelectedIndex)
            End Get
            Set(value As Object)
                For i = 0 To _rows.Count - 1
                    If RepositoryItemLookUpEditBase.KeysEqual(GetItemValue(i), value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ''' <summary>The selected rows (or items).</summary>
        Public ReadOnly Property SelectedItems As SelectedItemCollection
            Get
                Return New SelectedItemCollection(InnerList.SelectedIndices.Cast(Of Integer)().Select(Function(i) _rows(i)).ToList())
            End Get
        End Property

        Public ReadOnly Property SelectedIndices As List(Of Integer)
            Get
                Return InnerList.SelectedIndices.Cast(Of Integer)().ToList()
            End Get
        End Property

        Public Sub SetSelected(index As Integer, value As Boolean)
            InnerList.SetSelected(index, value)
        End Sub

        Public Function IndexFromPoint(p As Point) As Integer
            Return InnerList.IndexFromPoint(p)
        End Function

        Public Function FindString(s As String) As Integer
            Return InnerList.FindString(s)
        End Function

        Public Sub BeginUpdate()
            _lock += 1
        End Sub

        Public Sub EndUpdate()
            If _lock > 0 Then _lock -= 1
            If _lock = 0 Then Refill()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Class SelectedItemCollection
            Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of Object)
            Public Sub New(items As IList(Of Object))
                MyBase.New(items)
            End Sub
        End Class
    End Class

    Public Class ListBoxControl
        Inherits BaseListBoxControl
    End Class

    ''' <summary>A list box with a check box per row, on a WinForms CheckedListBox.</summary>
    Public Class BaseCheckedListBoxControl
        Inherits BaseListBoxControl

        Private _updatingChecks As Boolean
        ''' <summary>The ticks given between BeginUpdate and EndUpdate, by row, shown when the list is filled.</summary>
        Private ReadOnly _ticksWhileUpdating As New Dictionary(Of Object, Boolean)

        Public Sub New()
            MyBase.New(New CheckedListBox())
            ' ItemCheck is raised from the WinForms CheckedListBox event, which fires before the
            ' check state changes, so GetItemChecked in a handler still gives the old state; in
            ' DevExpress, ItemCheck comes after the change and ItemChecking comes before it.
            AddHandler Checked.ItemCheck, Sub(s, e)
                                              If _updatingChecks Then Return
                                              RaiseEvent ItemCheck(Me, New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(e.Index, e.NewValue))
                                              BeginInvokeIfCreated(Sub() RaiseEvent ItemChecked(Me, EventArgs.Empty))
                                          End Sub
        End Sub

        Private ReadOnly Property Checked As CheckedListBox
            Get
                Return CType(InnerList, CheckedListBox)
            End Get
        End Property

        Private Sub BeginInvokeIfCreated(a As Action)
            If IsHandleCreated Then BeginInvoke(a) Else a()
        End Sub

        Public Event ItemCheck As DevExpress.XtraEditors.Controls.ItemCheckEventHandler
        Public Event ItemChecked As EventHandler

        Public Property CheckOnClick As Boolean
            Get
                Return Checked.CheckOnClick
            End Get
            Set(value As Boolean)
                Checked.CheckOnClick = value
            End Set
        End Property

        Public Property CheckStyle As Object

        Protected Overrides Sub Refill()
            Dim was = Checked.CheckedItems.Cast(Of Entry)().Select(Function(x) x.Row).ToList()
            MyBase.Refill()
            If IsUpdating Then Return
            _updatingChecks = True
            For i = 0 To ItemCount - 1
                Dim it = TryCast(GetItem(i), CheckedListBoxItem)
                Dim ticked As Boolean
                If Not _ticksWhileUpdating.TryGetValue(GetItem(i), ticked) Then ticked = was.Contains(GetItem(i))
                Checked.SetItemChecked(i, If(it IsNot Nothing, it.Checked, ticked))
            Next
            _ticksWhileUpdating.Clear()
            _updatingChecks = False
        End Sub

        Protected Overrides Function GetItemText(row As Object) As String
            Dim it = TryCast(row, CheckedListBoxItem)
            If it IsNot Nothing Then Return it.ToString()
            Return MyBase.GetItemText(row)
        End Function

        Public Overrides Function GetItemValue(index As Integer) As Object
            Dim it = TryCast(GetItem(index), CheckedListBoxItem)
            If it IsNot Nothing Then Return it.Value
            Return MyBase.GetItemValue(index)
        End Function

        Public Sub SetItemChecked(index As Integer, value As Boolean)
            If IsUpdating Then _ticksWhileUpdating(GetItem(index)) = value Else Checked.SetItemChecked(index, value)
            Dim it = TryCast(GetItem(index), CheckedListBoxItem)
            If it IsNot Nothing Then it.CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Function GetItemChecked(index As Integer) As Boolean
            Return Checked.GetItemChecked(index)
        End Function

        ''' <summary>
        ''' Indeterminate is set as unchecked in this stub, unlike DevExpress, which keeps an item's
        ''' grayed state.
        ''' </summary>
        Public Sub SetItemCheckState(index As Integer, value As CheckState)
            SetItemChecked(index, value = CheckState.Checked)
        End Sub

        Public Function GetItemCheckState(index As Integer) As CheckState
            Return Checked.GetItemCheckState(index)
        End Function

        Public Sub CheckAll()
            For i = 0 To ItemCount - 1
                SetItemChecked(i, True)
            Next
        End Sub

        Public Sub UnCheckAll()
            For i = 0 To ItemCount - 1
                SetItemChecked(i, False)
            Next
        End Sub

        ''' <summary>The checked rows (or items).</summary>
        Public ReadOnly Property CheckedItems As CheckedItemCollection
            Get
                Return New CheckedItemCollection(Enumerable.Range(0, ItemCount).Where(Function(i) Checked.GetItemChecked(i)).Select(Function(i) GetItem(i)).ToList())
            End Get
        End Property

        Public ReadOnly Property CheckedIndices As List(Of Integer)
            Get
                Return Enumerable.Range(0, ItemCount).Where(Function(i) Checked.GetItemChecked(i)).ToList()
            End Get
        End Property

        Public Class CheckedItemCollection
            Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of Object)
            Public Sub New(items As IList(Of Object))
                MyBase.New(items)
            End Sub
        End Class
    End Class

    Public Class CheckedListBoxControl
        Inherits BaseCheckedListBoxControl
    End Class

    ''' <summary>A drop-down of check boxes. EditValue is the checked values joined by the separator
    ''' ("1, 4, 7"); the popup's choice is taken when it closes.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit

        Private _popupList As CheckedListBox

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        ''' <summary>Sets the value and checks the items it names.</summary>
        Public Sub SetEditValue(value As Object)
            EditValue = value
        End Sub

        Public Sub CheckAll()
            For Each it In Properties.Items.AllItems()
                it.CheckState = CheckState.Checked
            Next
            EditValue = Properties.CheckedValueString()
        End Sub

        Public Sub UnCheckAll()
            For Each it In Properties.Items.AllItems()
                it.CheckState = CheckState.Unchecked
            Next
            EditValue = Properties.CheckedValueString()
        End Sub

        Public Sub RefreshEditValue()
            EditValue = Properties.CheckedValueString()
        End Sub

        ''' <summary>Checks the items named by the value.</summary>
        Protected Overrides Sub OnEditValueSet()
            Dim parts = Properties.SplitValue(EditValue)
            For Each it In Properties.Items.AllItems()
                Dim v = Convert.ToString(it.Value)
                it.CheckState = If(parts.Contains(v), CheckState.Checked, CheckState.Unchecked)
            Next
            MyBase.OnEditValueSet()
        End Sub

        Protected Overrides Function GetDisplayTextCore() As String
            If EditValue Is Nothing OrElse IsDBNull(EditValue) Then Return ""
            Return Properties.GetDisplayText(EditValue)
        End Function

        ''' <summary>The box can't be typed into: it shows the display text, focused or not.</summary>
        Protected Overrides Function GetBoxText() As String
            Return GetDisplayTextCore()
        End Function

        Protected Overrides Function ParseText(text As String, ByRef ok As Boolean) As Object
            ok = False
            Return Nothing
        End Function

        Protected Overrides ReadOnly Property AcceptOnDismiss As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function CreatePopupControl() As Control
            Dim items = Properties.Items.AllItems()
            Dim panel As New Panel()
            Dim list As New CheckedListBox() With {.Dock = DockStyle.Fill, .CheckOnClick = True, .IntegralHeight = False}
            Dim all As CheckBox = Nothing
            For Each it In items
                list.Items.Add(it.ToString(), it.Checked)
            Next
            If Properties.SelectAllItemVisible AndAlso items.Count > 0 Then
                all = New CheckBox() With {.Dock = DockStyle.Top, .Text = Properties.SelectAllItemCaption, .Checked = items.All(Function(i) i.Checked)}
                AddHandler all.Click, Sub(s, e)
                                          For i = 0 To list.Items.Count - 1
                                              list.SetItemChecked(i, all.Checked)
                                          Next
                                      End Sub
            End If
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 28, .FlowDirection = FlowDirection.RightToLeft}
            Dim cancel As New Button() With {.Text = "Cancel", .AutoSize = True}
            Dim ok As New Button() With {.Text = "OK", .AutoSize = True}
            AddHandler ok.Click, Sub(s, e) ClosePopup()
            AddHandler cancel.Click, Sub(s, e) CancelPopup()
            buttons.Controls.Add(cancel)
            buttons.Controls.Add(ok)
            panel.Controls.Add(list)
            If all IsNot Nothing Then panel.Controls.Add(all)
            If Properties.ShowButtons Then panel.Controls.Add(buttons)
            _popupList = list
            panel.Size = New Size(Math.Max(Width, 150), Math.Min(Math.Max(items.Count, 1), Math.Max(Properties.DropDownRows, 7)) * 18 + 60)
            Return panel
        End Function

        Protected Overrides Sub OnPopupShown(popupControl As Control)
            If _popupList IsNot Nothing Then _popupList.Focus()
        End Sub

        ''' <summary>The value string of the items checked in the popup.</summary>
        Protected Overrides Function GetPopupEditValue() As Object
            If _popupList Is Nothing Then Return EditValue
            Dim items = Properties.Items.AllItems()
            Dim values As New List(Of String)
            For i = 0 To Math.Min(items.Count, _popupList.Items.Count) - 1
                If _popupList.GetItemChecked(i) Then values.Add(Convert.ToString(items(i).Value))
            Next
            Return String.Join(Properties.SeparatorChar & " ", values)
        End Function

        Protected Overrides Sub AcceptPopupValue(value As Object)
            _popupList = Nothing
            MyBase.AcceptPopupValue(value)
            OnEditValueSet()
        End Sub
    End Class

    ''' <summary>An editor of a list of tokens. EditValue is the tokens' values joined by EditValueSeparatorChar;
    ''' typed text is split at the separators into tokens (ValidateToken decides on new ones); the popup
    ''' lists the known tokens to pick.</summary>
    Public Class TokenEdit
        Inherits PopupBaseEdit

        Public Sub New()
            AddHandler MaskBox.Leave, Sub(s, e) CommitTyped()
            AddHandler MaskBox.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then CommitTyped()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit)
            End Get
        End Property

        Public Event ValidateToken As TokenEditValidateTokenEventHandler

        Private _typed As Boolean

        ''' <summary>Tokens are not drawn as glyphs here, so a point is in the editor's text.</summary>
        Public Function CalcHitInfo(p As Point) As DevExpress.XtraEditors.ViewInfo.TokenEditHitInfo
            Return New DevExpress.XtraEditors.ViewInfo.TokenEditHitInfo(
                If(ClientRectangle.Contains(p), DevExpress.XtraEditors.ViewInfo.TokenEditHitTest.Editor, DevExpress.XtraEditors.ViewInfo.TokenEditHitTest.None), p)
        End Function

        Public Function GetTokenList() As List(Of TokenEditToken)
            Return Properties.SplitValue(EditValue).Select(Function(v) If(Properties.Tokens.FindByValue(v), New TokenEditToken(v, v))).ToList()
        End Function

        Protected Overrides Sub OnUserTextChanged(text As String)
            _typed = True
            Dim seps = Properties.Separators.Concat({Properties.EditValueSeparatorChar.ToString()}).Distinct().ToList()
            If seps.Any(Function(s) s <> "" AndAlso text.EndsWith(s)) Then CommitTyped()
        End Sub

        ''' <summary>Turns the typed text into tokens: known descriptions pick their token, others go
        ''' through ValidateToken and are added when valid.</summary>
        Private Sub CommitTyped()
            If Not _typed OrElse Properties.ReadOnly Then Return
            _typed = False
            Dim seps = Properties.Separators.Concat({Properties.EditValueSeparatorChar.ToString()}).Where(Function(s) s <> "").Distinct().ToArray()
            Dim parts = MaskBox.Text.Split(seps, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim()).Where(Function(s) s <> "")
            Dim values As New List(Of String)
            For Each p In parts
                Dim t = Properties.Tokens.FindByDescription(p)
                If t Is Nothing Then t = Properties.Tokens.FindByValue(p)
                If t Is Nothing Then
                    Dim e As New TokenEditValidateTokenEventArgs(p)
                    RaiseEvent ValidateToken(Me, e)
                    Properties.RaiseValidateToken(Me, e)
                    If Not e.IsValid Then Continue For
                    t = New TokenEditToken(e.Value, e.Description)
                    Properties.Tokens.Add(t)
                End If
                Dim v = Convert.ToString(t.Value)
                If Not values.Contains(v) Then values.Add(v)
            Next
            EditValue = If(values.Count = 0, Nothing, String.Join(Properties.EditValueSeparatorChar.ToString(), values))
            ShowValue()
        End Sub

        Protected Overrides Function ParseText(text As String, ByRef ok As Boolean) As Object
            ok = False
            Return Nothing
        End Function

        Protected Overrides Function GetDisplayTextCore() As String
            If EditValue Is Nothing OrElse IsDBNull(EditValue) Then Return ""
            Return Properties.GetDisplayText(EditValue)
        End Function

        ''' <summary>A list of the known tokens not chosen yet; clicking one adds it.</summary>
        Protected Overrides Function CreatePopupControl() As Control
            If Properties.ReadOnly Then Return Nothing
            Dim chosen = Properties.SplitValue(EditValue)
            Dim rest = Properties.Tokens.Where(Function(t) Not chosen.Contains(Convert.ToString(t.Value))).ToList()
            If rest.Count = 0 Then Return Nothing
            Return CreatePopupListView(New String() {""}, False, rest.Select(Function(t) New String() {t.Description}).ToList(), -1,
                                       Sub(i)
                                           Dim values = Properties.SplitValue(EditValue)
                                           values.Add(Convert.ToString(rest(i).Value))
                                           ClosePopupWithValue(String.Join(Properties.EditValueSeparatorChar.ToString(), values))
                                       End Sub)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)
End Namespace
