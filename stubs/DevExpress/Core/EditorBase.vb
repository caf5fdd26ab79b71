' Stand-in for the DevExpress WinForms suite (not available here): the editor base (BaseEdit),
' the repository item base that holds an editor's settings, and the editor buttons.
Imports System.ComponentModel

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of an editor, shared by a stand-alone editor (its Properties) and by
    ''' grid columns and bar items that edit through it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Private _initCount As Integer

        Public Sub New()
            AddHandler DisplayFormat.Changed, AddressOf SubObjectChanged
            AddHandler Appearance.Changed, AddressOf SubObjectChanged
        End Sub

        Public Property Name As String = ""
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnPropertiesChanged()
            End Set
        End Property
        Public Property AutoHeight As Boolean = True
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public Property Tag As Object
        Public Property AllowFocused As Boolean = True
        Public Property ExportMode As Object
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceFocused As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceReadOnly As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo()
        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property OwnerEdit As DevExpress.XtraEditors.BaseEdit

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Friend Sub RaiseEditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub

        Private Sub SubObjectChanged(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        ''' <summary>True between BeginInit and EndInit (the designer's batch of settings).</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return _initCount > 0
            End Get
        End Property

        ''' <summary>Tells the editor that owns these settings to show them again.</summary>
        Protected Friend Overridable Sub OnPropertiesChanged()
            If _initCount > 0 Then Return
            If OwnerEdit IsNot Nothing Then OwnerEdit.RefreshFromProperties()
        End Sub

        ''' <summary>The text shown for a value in this editor's display format.</summary>
        Public Overridable Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Return DisplayFormat.GetDisplayText(value)
        End Function

        Public Function GetDisplayText(format As DevExpress.Utils.FormatInfo, value As Object) As String
            If format Is Nothing Then Return GetDisplayText(value)
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Return format.GetDisplayText(value)
        End Function

        ''' <summary>The name of the editor type these settings belong to.</summary>
        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return "BaseEdit"
            End Get
        End Property

        ''' <summary>A new stand-alone editor with these settings (used for in-place editing).</summary>
        Public Overridable Function CreateEditor() As DevExpress.XtraEditors.BaseEdit
            Return New DevExpress.XtraEditors.BaseEdit()
        End Function

        ''' <summary>
        ''' Setting ReadOnly through its field skips OnPropertiesChanged, and AppearanceDisabled,
        ''' AppearanceFocused and AppearanceReadOnly are left as they were, unlike DevExpress, whose
        ''' Assign copies those appearances as well.
        ''' </summary>
        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            _readOnly = item.ReadOnly
            AutoHeight = item.AutoHeight
            NullText = item.NullText
            NullValuePrompt = item.NullValuePrompt
            AllowNullInput = item.AllowNullInput
            BorderStyle = item.BorderStyle
            Appearance.Assign(item.Appearance)
            DisplayFormat.FormatString = item.DisplayFormat.FormatString
            DisplayFormat.FormatType = item.DisplayFormat.FormatType
            EditFormat.FormatString = item.EditFormat.FormatString
            EditFormat.FormatType = item.EditFormat.FormatType
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            If _initCount = 0 Then OnPropertiesChanged()
        End Sub

        Public Sub BeginUpdate()
            BeginInit()
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub CancelUpdate()
            If _initCount > 0 Then _initCount -= 1
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>A stand-alone holder of repository items (shared by grids and bars).</summary>
    Public Class PersistentRepository
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Items As New RepositoryItemCollection()
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        Ellipsis
        Undo
        Redo
        Delete
        Combo
        DropDown
        SpinUp
        SpinDown
        SpinRight
        SpinLeft
        OK
        Plus
        Minus
        Search
        Clear
        Separator
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    ''' <summary>The image of an editor button: kept; the image, when given, is shown on the button.</summary>
    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property Location As DevExpress.XtraEditors.ImageLocation
    End Class

    ''' <summary>A button on a ButtonEdit or popup editor.</summary>
    Public Class EditorButton
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _caption As String = ""

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' The appearanceHovered, appearancePressed, appearanceDisabled and toolTipAnchor arguments
        ''' are accepted but dropped, whereas DevExpress keeps them on the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean,
                       isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.AppearanceObject, appearanceHovered As DevExpress.Utils.AppearanceObject,
                       appearancePressed As DevExpress.Utils.AppearanceObject, appearanceDisabled As DevExpress.Utils.AppearanceObject,
                       toolTip As String, tag As Object, superTip As DevExpress.Utils.SuperToolTip,
                       toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            Me.Kind = kind
            _caption = If(caption, "")
            Me.Width = width
            _enabled = enabled
            _visible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance.Assign(appearance)
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions()
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property IsDefaultButton As Boolean

        Friend Event Changed As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled = value Then Return
                _enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The index of this button in its collection (-1 when in none).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property

        Friend Property Collection As EditorButtonCollection

        ''' <summary>The text drawn on the button for its kind.</summary>
        Friend Function DisplayCaption() As String
            If _caption <> "" Then Return _caption
            If ImageOptions.Image IsNot Nothing Then Return ""
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return ChrW(&H25BC)
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return ChrW(&H25B2)
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "x"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case ButtonPredefines.Search : Return "?"
                Case Else : Return ""
            End Select
        End Function
    End Class

    ''' <summary>The buttons of an editor; tells its owner when they change.</summary>
    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Public ReadOnly Property VisibleCount As Integer
            Get
                Return Me.Where(Function(b) b.Visible).Count()
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            AddHandler item.Changed, AddressOf ItemChanged
            ItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            RemoveHandler item.Changed, AddressOf ItemChanged
            item.Collection = Nothing
            MyBase.RemoveItem(index)
            ItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b As EditorButton In Me
                RemoveHandler b.Changed, AddressOf ItemChanged
                b.Collection = Nothing
            Next
            MyBase.ClearItems()
            ItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub Assign(source As EditorButtonCollection)
            Clear()
            If source Is Nothing Then Return
            For Each b In source
                Add(b)
            Next
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>The base of every editor: a control with an EditValue and a Properties object
    ''' (its repository item). Derived editors put a WinForms control inside and keep
    ''' EditValue and the inner control in step.</summary>
    Public Class BaseEdit
        Inherits Control

        Private _editValue As Object
        Private _properties As DevExpress.XtraEditors.Repository.RepositoryItem
        Private _oldEditValue As Object

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        ''' <summary>The repository item of this editor. Derived editors shadow it with their own type.</summary>
        Protected Overridable Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItem()
        End Function

        Protected ReadOnly Property BaseProperties As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                If _properties Is Nothing Then
                    _properties = CreateRepositoryItem()
                    _properties.OwnerEdit = Me
                End If
                Return _properties
            End Get
        End Property

        ''' <summary>The settings of this editor.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return BaseProperties
            End Get
        End Property

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return BaseProperties.EditorTypeName
            End Get
        End Property

        ''' <summary>
        ''' StyleController and MenuManager are only stored here, as are ToolTipController and
        ''' LookAndFeel below, so no style, context menu or skin is applied, unlike DevExpress.
        ''' </summary>
        Public Property StyleController As Object
        Public Property MenuManager As Object
        ''' <summary>
        ''' ToolTip, ToolTipTitle and SuperTip are kept but never shown in this stub, whereas
        ''' DevExpress shows them when the pointer rests on the editor.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As Object
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTipController As Object
        ''' <summary>
        ''' Ignored here: pressing Enter does not move focus to the next control, as it does in
        ''' DevExpress when this is True.
        ''' </summary>
        Public Property EnterMoveNextControl As Boolean
        Public Property CausesValidation2 As Boolean
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property InplaceType As Object
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()

        <Browsable(False)>
        Public Overridable Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If ValuesEqual(_editValue, value) Then
                    _editValue = value
                    Return
                End If
                Dim e As New DevExpress.XtraEditors.Controls.ChangingEventArgs(_editValue, value)
                OnEditValueChanging(e)
                If e.Cancel Then Return
                _oldEditValue = _editValue
                _editValue = e.NewValue
                OnEditValueSet()
                OnEditValueChanged()
            End Set
        End Property

        Public ReadOnly Property OldEditValue As Object
            Get
                Return _oldEditValue
            End Get
        End Property

        Private Shared Function ValuesEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a.GetType() Is b.GetType() AndAlso Object.Equals(a, b)
        End Function

        ''' <summary>Sets the value from the inner control (the user's edit); the inner control already shows it.</summary>
        Protected Sub SetEditValueCore(value As Object, raise As Boolean)
            If ValuesEqual(_editValue, value) Then Return
            If raise Then
                Dim e As New DevExpress.XtraEditors.Controls.ChangingEventArgs(_editValue, value)
                OnEditValueChanging(e)
                If e.Cancel Then
                    OnEditValueSet()
                    Return
                End If
            End If
            _oldEditValue = _editValue
            _editValue = value
            IsModified = True
            If raise Then OnEditValueChanged()
        End Sub

        ''' <summary>Called after EditValue was set from code, so the inner control shows it.</summary>
        Protected Overridable Sub OnEditValueSet()
            MyBase.Text = GetDisplayTextCore()
        End Sub

        ''' <summary>The text shown for the current value.</summary>
        Protected Overridable Function GetDisplayTextCore() As String
            ' A null or DBNull value shows empty text in this stub and never Properties.NullText,
            ' whereas DevExpress editors show NullText for such a value.
            If _editValue Is Nothing OrElse IsDBNull(_editValue) Then Return ""
            Return BaseProperties.GetDisplayText(_editValue)
        End Function

        ''' <summary>Called when a setting in Properties changed; shows the value again.</summary>
        Protected Friend Overridable Sub RefreshFromProperties()
            OnEditValueSet()
        End Sub

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            BaseProperties.RaiseEditValueChanged(Me, EventArgs.Empty)
            OnTextChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanging(e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
            RaiseEvent EditValueChanging(Me, e)
            BaseProperties.RaiseEditValueChanging(Me, e)
        End Sub

        Public Overridable Property IsModified As Boolean

        Public Overridable ReadOnly Property IsEditorActive As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Public Overridable Sub SelectAll()
        End Sub

        ''' <summary>Validates the editor (raises Validating/Validated); returns False when cancelled.</summary>
        Public Overridable Function DoValidate() As Boolean
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub

        ''' <summary>
        ''' Kept but never drawn; DevExpress shows an error icon with this text beside the editor
        ''' when ErrorText is not empty.
        ''' </summary>
        Public Property ErrorText As String = ""
        Public Property ErrorIcon As Image
        Public Property ErrorImageOptions As Object

        Public Overridable Sub ShowPopup()
        End Sub

        Public Overridable Sub ClosePopup()
        End Sub

        Public Overridable Sub CancelPopup()
            ClosePopup()
        End Sub

        Public Overridable Sub SendKey(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        ''' <summary>Hands the key, mouse and focus events of an inner control on to this editor,
        ''' so the handlers the code attaches to the editor run when the user acts on it.</summary>
        Protected Sub HookInner(c As Control)
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(TranslateMouse(c, e))
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(TranslateMouse(c, e))
            AddHandler c.MouseMove, Sub(s, e) OnMouseMove(TranslateMouse(c, e))
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler c.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler c.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Private Function TranslateMouse(c As Control, e As MouseEventArgs) As MouseEventArgs
            Dim p = PointToClient(c.PointToScreen(e.Location))
            Return New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            RefreshFromProperties()
        End Sub
    End Class

End Namespace
