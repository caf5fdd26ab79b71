' Stand-in for the DevExpress WinForms suite (not available here): the text editors - TextEdit,
' ButtonEdit, MemoEdit, MemoExEdit, SpinEdit, CalcEdit, HyperLinkEdit - on a WinForms TextBox,
' with their repository items and masks.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        SimpleMaskWithoutPlaceHolder
        Simple
        Regular
        Custom
        DateTimeOffset
        TimeSpan
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    ''' <summary>An editor's input mask. Numeric and date masks decide how typed text becomes the
    ''' value and, with UseMaskAsDisplayFormat, how the value is shown.</summary>
    Public Class MaskProperties
        Private _editMask As String = ""
        Private _maskType As MaskType = MaskType.None
        Private _useAsDisplay As Boolean
        Public Event Changed As EventHandler

        Public Property EditMask As String
            Get
                Return _editMask
            End Get
            Set(value As String)
                _editMask = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property MaskType As MaskType
            Get
                Return _maskType
            End Get
            Set(value As MaskType)
                _maskType = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property UseMaskAsDisplayFormat As Boolean
            Get
                Return _useAsDisplay
            End Get
            Set(value As Boolean)
                _useAsDisplay = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property PlaceHolder As Char = "_"c
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property BeepOnError As Boolean
        Public Property AutoComplete As AutoCompleteType
        Public Property Culture As CultureInfo

        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return _maskType = MaskType.Numeric
            End Get
        End Property

        Public ReadOnly Property IsDateTime As Boolean
            Get
                Return _maskType = MaskType.DateTime OrElse _maskType = MaskType.DateTimeAdvancingCaret
            End Get
        End Property

        ''' <summary>
        ''' Copies only EditMask, MaskType and UseMaskAsDisplayFormat. PlaceHolder, SaveLiteral,
        ''' ShowPlaceHolders, IgnoreMaskBlank, BeepOnError, AutoComplete and Culture keep their old
        ''' values. This is unlike DevExpress, whose Assign copies the whole mask.
        ''' </summary>
        Public Sub Assign(m As MaskProperties)
            If m Is Nothing Then Return
            _editMask = m.EditMask
            _maskType = m.MaskType
            _useAsDisplay = m.UseMaskAsDisplayFormat
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data.Mask
    ''' <summary>Marks the numeric mask kind in MaskSettings.</summary>
    Public Class NumericMaskManager
    End Class
    ''' <summary>Marks the date-time mask kind in MaskSettings.</summary>
    Public Class DateTimeMaskManager
    End Class
    ''' <summary>Marks the regular-expression mask kind in MaskSettings.</summary>
    Public Class RegExpMaskManager
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Named mask settings ("mask", "MaskManagerType", ...) that map onto the editor's Mask.</summary>
    Public Class MaskSettings
        Private ReadOnly _mask As MaskProperties
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(mask As MaskProperties)
            _mask = mask
        End Sub

        Public Sub [Set](name As String, value As Object)
            _values(name) = value
            Select Case name.ToLowerInvariant()
                Case "mask"
                    _mask.EditMask = Convert.ToString(value)
                    If _mask.MaskType = MaskType.None Then _mask.MaskType = If(_values.ContainsKey("MaskManagerType"), _mask.MaskType, MaskType.Numeric)
                Case "maskmanagertype"
                    Dim t = TryCast(value, Type)
                    If t Is GetType(DevExpress.Data.Mask.NumericMaskManager) Then
                        _mask.MaskType = MaskType.Numeric
                    ElseIf t Is GetType(DevExpress.Data.Mask.DateTimeMaskManager) Then
                        _mask.MaskType = MaskType.DateTime
                    ElseIf t Is GetType(DevExpress.Data.Mask.RegExpMaskManager) Then
                        _mask.MaskType = MaskType.RegEx
                    ElseIf t Is Nothing Then
                        _mask.MaskType = MaskType.None
                    End If
                Case "useasdisplayformat"
                    _mask.UseMaskAsDisplayFormat = CBool(value)
            End Select
        End Sub

        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(name, v)
            Return v
        End Function

        Public Property MaskExpression As String
            Get
                Return _mask.EditMask
            End Get
            Set(value As String)
                [Set]("mask", value)
            End Set
        End Property

        Public Property UseMaskAsDisplayFormat As Boolean
            Get
                Return _mask.UseMaskAsDisplayFormat
            End Get
            Set(value As Boolean)
                _mask.UseMaskAsDisplayFormat = value
            End Set
        End Property
    End Class

    ''' <summary>The settings of a TextEdit.</summary>
    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _maxLength As Integer
        Private _passwordChar As Char = ChrW(0)
        Private _useSystemPasswordChar As Boolean
        Private _characterCasing As CharacterCasing = CharacterCasing.Normal

        Public Sub New()
            AddHandler Mask.Changed, Sub(s, e) OnPropertiesChanged()
            AddHandler EditFormat.Changed, Sub(s, e) OnPropertiesChanged()
            MaskSettings = New MaskSettings(Mask)
        End Sub

        Public ReadOnly Property Mask As New MaskProperties()
        Public ReadOnly Property MaskSettings As MaskSettings
        Public Property ValidateOnEnterKey As Boolean
        Public Property HideSelection As Boolean = True
        ''' <summary>
        ''' ValidateOnEnterKey, HideSelection, EditValueChangedFiringMode, EditValueChangedDelay and
        ''' AutoComplete are only stored. No editor in this file reads them, so a Buffered firing
        ''' mode does not delay anything here as it does in DevExpress.
        ''' </summary>
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property EditValueChangedDelay As Integer
        Public Property AutoComplete As Object
        Public Property ContextImageOptions As New EditorButtonImageOptions()

        ''' <summary>The older form of Mask.EditMask.</summary>
        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(value As String)
                Mask.EditMask = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _useSystemPasswordChar
            End Get
            Set(value As Boolean)
                _useSystemPasswordChar = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _characterCasing
            End Get
            Set(value As CharacterCasing)
                _characterCasing = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TextEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New TextEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        ''' <summary>Numeric and date masks used as display format; otherwise the DisplayFormat.</summary>
        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            If Mask.UseMaskAsDisplayFormat AndAlso Mask.EditMask <> "" AndAlso (Mask.IsNumeric OrElse Mask.IsDateTime) Then
                Dim f = TryCast(value, IFormattable)
                If f IsNot Nothing Then Return f.ToString(Mask.EditMask, Nothing)
            End If
            Return MyBase.GetDisplayText(value)
        End Function

        ''' <summary>The text put into the box while the user edits the value.</summary>
        Public Overridable Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If EditFormat.FormatString <> "" Then Return EditFormat.GetDisplayText(value)
            If Mask.EditMask <> "" AndAlso (Mask.IsNumeric OrElse Mask.IsDateTime) Then
                Dim f = TryCast(value, IFormattable)
                ' Decimal, the value typing gives, takes no whole-number format ("d"): under such a mask it is shown whole.
                If Mask.IsNumeric AndAlso TypeOf value Is Decimal AndAlso Mask.EditMask.StartsWith("d", StringComparison.OrdinalIgnoreCase) Then f = Decimal.ToInt64(CDec(value))
                If f IsNot Nothing Then Return f.ToString(Mask.EditMask, Nothing)
            End If
            If Mask.IsNumeric OrElse DisplayFormat.FormatString = "" Then Return Convert.ToString(value)
            Return GetDisplayText(value)
        End Function

        ''' <summary>Turns typed text into a value; Nothing as ok=False when the text doesn't parse yet.</summary>
        Public Overridable Function ParseEditText(text As String, ByRef ok As Boolean) As Object
            ok = True
            If Mask.IsNumeric Then
                If text.Trim() = "" Then Return Nothing
                Dim d As Decimal
                If Decimal.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
                If Decimal.TryParse(text.Replace(CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol, "").Replace("%", ""), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
                ok = False
                Return Nothing
            End If
            If Mask.IsDateTime Then
                If text.Trim() = "" Then Return Nothing
                Dim dt As DateTime
                If Mask.EditMask <> "" AndAlso DateTime.TryParseExact(text, Mask.EditMask, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) Then Return dt
                If DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) Then Return dt
                ok = False
                Return Nothing
            End If
            Return text
        End Function

        ''' <summary>
        ''' Besides the base item, copies only the mask, MaxLength, PasswordChar,
        ''' UseSystemPasswordChar and CharacterCasing. The other properties of this item, such as
        ''' HideSelection and EditValueChangedFiringMode, are not carried over, unlike DevExpress,
        ''' where Assign copies all settings.
        ''' </summary>
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim t = TryCast(item, RepositoryItemTextEdit)
            If t Is Nothing Then Return
            Mask.Assign(t.Mask)
            _maxLength = t.MaxLength
            _passwordChar = t.PasswordChar
            _useSystemPasswordChar = t.UseSystemPasswordChar
            _characterCasing = t.CharacterCasing
        End Sub
    End Class

    ''' <summary>The settings of a ButtonEdit: its buttons and how the text box may be used.</summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private _textEditStyle As TextEditStyles = TextEditStyles.Standard

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Buttons As New EditorButtonCollection()
        Public Property ButtonsStyle As BorderStyles
        Public Property ButtonsBorderStyle As BorderStyles

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(value As TextEditStyles)
                _textEditStyle = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ButtonEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ButtonEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemButtonEdit)
            If b Is Nothing Then Return
            _textEditStyle = b.TextEditStyle
            Buttons.Clear()
            For Each eb In b.Buttons
                Buttons.Add(New EditorButton(eb.Kind, eb.Caption, eb.Width, eb.Enabled, eb.Visible, eb.IsLeft, eb.ImageOptions,
                                             eb.Shortcut, eb.Appearance, Nothing, Nothing, Nothing, eb.ToolTip, eb.Tag, eb.SuperTip,
                                             DevExpress.Utils.ToolTipAnchor.Default))
            Next
            ' The events go on to the handlers of the item copied from.
            AddHandler ButtonClick, Sub(s, e) b.RaiseButtonClick(s, e)
            AddHandler ButtonPressed, Sub(s, e) b.RaiseButtonPressed(s, e)
        End Sub
    End Class

    ''' <summary>
    ''' Has no Assign override, so ScrollBars, WordWrap, AcceptsReturn, AcceptsTab and LinesCount
    ''' are not copied into editors made by CreateEditor, unlike DevExpress.
    ''' </summary>
    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Property LinesCount As Integer

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New MemoEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

    ''' <summary>
    ''' Has no Assign override, so ShowIcon, ScrollBars, WordWrap, PopupFormSize and ShowOKButton
    ''' are not copied by Assign or CreateEditor, unlike DevExpress.
    ''' </summary>
    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemButtonEdit
        Public Property ShowIcon As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property PopupFormSize As Size
        Public Property ShowOKButton As Boolean = True

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoExEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New MemoExEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

    ''' <summary>The settings of a SpinEdit: the range, the step and whether the value has decimals.</summary>
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            Mask.MaskType = MaskType.Numeric
        End Sub

        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True
        Public Property AllowMouseWheel As Boolean = True
        Public Property SpinStyle As Object

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SpinEdit"
            End Get
        End Property

        ''' <summary>The value kept within MinValue..MaxValue (when a range is set), whole when not IsFloatValue.</summary>
        Public Function CheckValue(d As Decimal) As Decimal
            If Not IsFloatValue Then d = Decimal.Round(d)
            If MinValue <> 0D OrElse MaxValue <> 0D Then
                If d < MinValue Then d = MinValue
                If d > MaxValue Then d = MaxValue
            End If
            Return d
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New SpinEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim s = TryCast(item, RepositoryItemSpinEdit)
            If s Is Nothing Then Return
            MinValue = s.MinValue
            MaxValue = s.MaxValue
            Increment = s.Increment
            IsFloatValue = s.IsFloatValue
        End Sub
    End Class

    ''' <summary>
    ''' Here this item derives from the spin item and so carries MinValue, MaxValue and Increment.
    ''' In DevExpress, RepositoryItemCalcEdit derives from the popup editor item instead. Precision
    ''' and ShowCloseButton are not copied by Assign.
    ''' </summary>
    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemSpinEdit
        Public Property Precision As Integer = 6
        Public Property ShowCloseButton As Boolean

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CalcEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New CalcEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

    ''' <summary>
    ''' Has no Assign override, so Caption, SingleClick, LinkColor, Image and OpenLink handlers do
    ''' not reach editors made by CreateEditor, unlike DevExpress.
    ''' </summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        Public Property Caption As String = ""
        Public Property SingleClick As Boolean
        Public Property LinkColor As Color = Color.Blue
        Public Property Image As Image
        Public Event OpenLink As OpenLinkEventHandler

        Friend Sub RaiseOpenLink(sender As Object, e As OpenLinkEventArgs)
            RaiseEvent OpenLink(sender, e)
        End Sub

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "HyperLinkEdit"
            End Get
        End Property

        Public Overrides Function GetDisplayText(value As Object) As String
            If (value Is Nothing OrElse IsDBNull(value)) AndAlso Caption <> "" Then Return Caption
            Return MyBase.GetDisplayText(value)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New HyperLinkEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub
        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)
End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A one-line text editor on a WinForms TextBox. What the user types becomes EditValue
    ''' (EditValueChanged fires); a value set from code is shown in the display format.</summary>
    Public Class TextEdit
        Inherits BaseEdit

        ''' <summary>The inner text box.</summary>
        Protected Friend ReadOnly MaskBox As TextBox
        Private _updating As Boolean

        Public Sub New()
            ' A plain WinForms TextBox, so the mask never restricts what can be typed. The mask
            ' only decides how text parses into EditValue and how the value is formatted.
            ' DevExpress's own mask box, by contrast, rejects input that does not fit the mask.
            MaskBox = New TextBox() With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
            Controls.Add(MaskBox)
            HookInner(MaskBox)
            AddHandler MaskBox.TextChanged, AddressOf MaskBoxTextChanged
            AddHandler MaskBox.Enter, Sub(s, e) ShowValue()
            AddHandler MaskBox.Leave, Sub(s, e) ShowValue()
            Size = New Size(100, 20)
            RefreshFromProperties()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit)
            End Get
        End Property

        Public Property UseOptimizedRendering As Boolean

        ''' <summary>True while the inner box is being filled from the value (not by the user).</summary>
        Protected ReadOnly Property IsUpdatingText As Boolean
            Get
                Return _updating
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                If MaskBox Is Nothing Then Return MyBase.Text
                Return MaskBox.Text
            End Get
            Set(value As String)
                If MaskBox Is Nothing Then
                    MyBase.Text = value
                    Return
                End If
                Dim ok As Boolean
                Dim v = ParseText(If(value, ""), ok)
                EditValue = If(ok, v, value)
                SetBoxText(If(value, ""))
            End Set
        End Property

        ''' <summary>Typed text to value. Derived editors parse numbers, dates, lookup texts.</summary>
        Protected Overridable Function ParseText(text As String, ByRef ok As Boolean) As Object
            Return Properties.ParseEditText(text, ok)
        End Function

        ''' <summary>The text shown in the box: the edit form while the user is in it, else the display form.</summary>
        Protected Overridable Function GetBoxText() As String
            If MaskBox.Focused Then Return Properties.GetEditText(EditValue)
            Return GetDisplayTextCore()
        End Function

        Protected Sub SetBoxText(t As String)
            If MaskBox.Text = t Then Return
            _updating = True
            Try
                MaskBox.Text = t
            Finally
                _updating = False
            End Try
        End Sub

        ''' <summary>Puts the current value into the box.</summary>
        Protected Sub ShowValue()
            If MaskBox Is Nothing Then Return
            SetBoxText(GetBoxText())
        End Sub

        Protected Overrides Sub OnEditValueSet()
            ShowValue()
        End Sub

        Private Sub MaskBoxTextChanged(sender As Object, e As EventArgs)
            If _updating Then Return
            OnUserTextChanged(MaskBox.Text)
        End Sub

        ''' <summary>The user changed the text: the parsed value becomes EditValue.</summary>
        Protected Overridable Sub OnUserTextChanged(text As String)
            Dim ok As Boolean
            Dim v = ParseText(text, ok)
            If ok Then SetEditValueCore(v, True)
        End Sub

        Protected Friend Overrides Sub RefreshFromProperties()
            If MaskBox Is Nothing Then Return
            Dim p = Properties
            MaskBox.ReadOnly = p.ReadOnly OrElse IsTextReadOnly()
            ' A MaxLength of 0 becomes a 32767-character limit here, whereas in DevExpress a
            ' MaxLength of 0 means no limit.
            MaskBox.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            MaskBox.PasswordChar = p.PasswordChar
            MaskBox.UseSystemPasswordChar = p.UseSystemPasswordChar
            MaskBox.CharacterCasing = p.CharacterCasing
            ApplyAppearance(MaskBox)
            ShowValue()
        End Sub

        Protected Overridable Function IsTextReadOnly() As Boolean
            Return False
        End Function

        ''' <summary>Copies the appearance set in Properties onto the inner control.</summary>
        Protected Sub ApplyAppearance(c As Control)
            Dim a = Properties.Appearance
            If a.Options.UseFont AndAlso a.HasFont Then c.Font = a.Font
            If a.Options.UseBackColor AndAlso a.BackColor <> Color.Empty AndAlso a.BackColor.A = 255 Then c.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso a.ForeColor <> Color.Empty Then c.ForeColor = a.ForeColor
            If Not Enabled AndAlso Properties.AppearanceDisabled.Options.UseForeColor Then c.ForeColor = Properties.AppearanceDisabled.ForeColor
            Dim tb = TryCast(c, TextBox)
            If tb IsNot Nothing AndAlso a.Options.UseTextOptions Then
                Select Case a.TextOptions.HAlignment
                    Case DevExpress.Utils.HorzAlignment.Center : tb.TextAlign = HorizontalAlignment.Center
                    Case DevExpress.Utils.HorzAlignment.Far : tb.TextAlign = HorizontalAlignment.Right
                    Case DevExpress.Utils.HorzAlignment.Near : tb.TextAlign = HorizontalAlignment.Left
                End Select
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If MaskBox IsNot Nothing AndAlso Not MaskBox.Focused AndAlso MaskBox.Visible Then MaskBox.Focus()
        End Sub

        Public Overrides Sub SelectAll()
            MaskBox.SelectAll()
        End Sub

        Public Sub DeselectAll()
            MaskBox.DeselectAll()
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return MaskBox.SelectionStart
            End Get
            Set(value As Integer)
                MaskBox.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return MaskBox.SelectionLength
            End Get
            Set(value As Integer)
                MaskBox.SelectionLength = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return MaskBox.SelectedText
            End Get
            Set(value As String)
                MaskBox.SelectedText = value
            End Set
        End Property

        Public Sub ScrollToCaret()
            MaskBox.ScrollToCaret()
        End Sub

        Public Sub Copy()
            MaskBox.Copy()
        End Sub

        Public Sub Paste()
            MaskBox.Paste()
        End Sub

        Public Sub Cut()
            MaskBox.Cut()
        End Sub

        Public Overridable Sub Undo()
            MaskBox.Undo()
        End Sub
    End Class

    ''' <summary>A text editor with buttons beside the box; a click raises ButtonClick with the button.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttonControls As New List(Of Control)

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            End Get
        End Property

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Protected Overrides Function IsTextReadOnly() As Boolean
            Return Properties.TextEditStyle <> TextEditStyles.Standard
        End Function

        Protected Friend Overrides Sub RefreshFromProperties()
            MyBase.RefreshFromProperties()
            If MaskBox Is Nothing OrElse _buttonControls Is Nothing Then Return
            RebuildButtons()
        End Sub

        Private Sub RebuildButtons()
            Dim wanted = Properties.Buttons.Where(AddressOf IsShown).ToList()
            If wanted.Count = _buttonControls.Count AndAlso
               wanted.SequenceEqual(_buttonControls.Select(Function(c) CType(c.Tag, EditorButton))) Then
                For Each c In _buttonControls
                    Dim eb = CType(c.Tag, EditorButton)
                    c.Enabled = eb.Enabled AndAlso Not (Properties.ReadOnly AndAlso IsPopupButton(eb))
                    c.Invalidate()
                Next
                Return
            End If
            SuspendLayout()
            For Each c In _buttonControls
                If c.Parent IsNot Me AndAlso c.Parent IsNot Nothing Then c.Parent.Dispose()
                Controls.Remove(c)
                c.Dispose()
            Next
            _buttonControls.Clear()
            Dim pair As TableLayoutPanel = Nothing
            ' Docked controls are laid out from the last added, so the first button ends up outermost.
            For Each eb In Enumerable.Reverse(wanted)
                Dim b As New Button() With {
                    .Tag = eb, .Image = eb.ImageOptions.Image, .TabStop = False,
                    .Width = If(eb.Width > 0, eb.Width, Math.Max(20, TextRenderer.MeasureText(eb.DisplayCaption(), Font).Width)), .Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right),
                    .FlatStyle = FlatStyle.Flat, .Margin = Padding.Empty, .Padding = Padding.Empty,
                    .Enabled = eb.Enabled AndAlso Not (Properties.ReadOnly AndAlso IsPopupButton(eb))}
                b.FlatAppearance.BorderSize = 1
                AddHandler b.Paint, AddressOf PaintCaption
                AddHandler b.MouseDown, Sub(s, e) RaiseButtonPressed(CType(CType(s, Control).Tag, EditorButton))
                AddHandler b.Click, Sub(s, e) PerformButtonClick(CType(CType(s, Control).Tag, EditorButton))
                _buttonControls.Add(b)
                ' The up/down pair stands stacked in one button's width, up over down.
                If eb.Kind = ButtonPredefines.SpinUp OrElse eb.Kind = ButtonPredefines.SpinDown Then
                    If pair Is Nothing Then
                        pair = New TableLayoutPanel() With {.Width = b.Width, .Dock = b.Dock, .RowCount = 2, .ColumnCount = 1, .Margin = Padding.Empty}
                        pair.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
                        pair.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
                        Controls.Add(pair)
                    End If
                    b.Dock = DockStyle.Fill
                    pair.Controls.Add(b, 0, If(eb.Kind = ButtonPredefines.SpinUp, 0, 1))
                Else
                    Controls.Add(b)
                End If
            Next
            ResumeLayout()
        End Sub

        ''' <summary>Draws the button's caption centred: Mono draws a button's own text only where a whole line
        ''' fits inside its border and padding, which a box about 20 px high leaves no room for.</summary>
        Private Shared Sub PaintCaption(sender As Object, e As PaintEventArgs)
            Dim c = CType(sender, Control)
            TextRenderer.DrawText(e.Graphics, CType(c.Tag, EditorButton).DisplayCaption(), c.Font, c.ClientRectangle,
                                  If(c.Enabled, c.ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
        End Sub

        Protected Overridable Function IsPopupButton(b As EditorButton) As Boolean
            Return False
        End Function

        ''' <summary>Whether a button of Properties.Buttons is shown beside the box.</summary>
        Protected Overridable Function IsShown(b As EditorButton) As Boolean
            Return b.Visible
        End Function

        Private Sub RaiseButtonPressed(b As EditorButton)
            Dim e As New ButtonPressedEventArgs(b)
            RaiseEvent ButtonPressed(Me, e)
            Properties.RaiseButtonPressed(Me, e)
        End Sub

        ''' <summary>Acts as if the user clicked the given button.</summary>
        Public Sub PerformClick(button As EditorButton)
            PerformButtonClick(button)
        End Sub

        Protected Overridable Sub PerformButtonClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            MaskBox.Multiline = True
            ' AcceptsReturn is fixed to True. RefreshFromProperties applies only ScrollBars,
            ' WordWrap and AcceptsTab, so Properties.AcceptsReturn and LinesCount have no effect,
            ' unlike DevExpress.
            MaskBox.AcceptsReturn = True
            MaskBox.ScrollBars = ScrollBars.Vertical
            MaskBox.WordWrap = True
            Size = New Size(100, 96)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Friend Overrides Sub RefreshFromProperties()
            MyBase.RefreshFromProperties()
            If MaskBox Is Nothing OrElse Not MaskBox.Multiline Then Return
            MaskBox.ScrollBars = Properties.ScrollBars
            MaskBox.WordWrap = Properties.WordWrap
            MaskBox.AcceptsTab = Properties.AcceptsTab
        End Sub

        Public ReadOnly Property Lines As String()
            Get
                Return MaskBox.Lines
            End Get
        End Property
    End Class

    ''' <summary>A text editor whose button opens a larger multi-line box for the text.</summary>
    Public Class MemoExEdit
        Inherits ButtonEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo))
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit)
            End Get
        End Property

        Protected Overrides Sub PerformButtonClick(button As EditorButton)
            MyBase.PerformButtonClick(button)
            If button.Kind <> ButtonPredefines.Combo Then Return
            ' Opens a modal form centred on the parent in place of DevExpress's drop-down popup
            ' under the editor. The OK button is always shown, and Properties.ShowOKButton,
            ' ShowIcon, WordWrap and ScrollBars are not applied to it.
            Using f As New Form() With {.Text = "", .StartPosition = FormStartPosition.CenterParent, .Size = If(Properties.PopupFormSize.IsEmpty, New Size(400, 250), Properties.PopupFormSize)}
                Dim box As New TextBox() With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical, .Text = Text, .ReadOnly = Properties.ReadOnly}
                Dim ok As New Button() With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.Add(box)
                f.Controls.Add(ok)
                f.AcceptButton = Nothing
                If f.ShowDialog(FindForm()) = DialogResult.OK AndAlso Not Properties.ReadOnly Then EditValue = box.Text
            End Using
        End Sub
    End Class

    ''' <summary>A numeric editor with up/down buttons; EditValue and Value are Decimal.</summary>
    Public Class SpinEdit
        Inherits ButtonEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinUp) With {.Width = 14})
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinDown) With {.Width = 14})
            EditValue = 0D
            AddHandler MaskBox.KeyDown, AddressOf BoxKeyDown
            AddHandler MaskBox.MouseWheel, Sub(s, e) If Properties.AllowMouseWheel AndAlso Not Properties.ReadOnly Then DoSpin(If(e.Delta > 0, 1, -1))
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit)
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not TypeOf value Is Decimal AndAlso IsNumeric(value) Then value = CDec(value)
                MyBase.EditValue = value
            End Set
        End Property

        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Return 0D
                Return CDec(v)
            End Get
            Set(value As Decimal)
                EditValue = Properties.CheckValue(value)
            End Set
        End Property

        Protected Overrides Function ParseText(text As String, ByRef ok As Boolean) As Object
            Dim v = MyBase.ParseText(text, ok)
            If ok AndAlso v Is Nothing AndAlso Properties.AllowNullInput <> DevExpress.Utils.DefaultBoolean.True Then v = 0D
            Return v
        End Function

        Protected Overrides Sub OnLeave(e As EventArgs)
            If EditValue IsNot Nothing AndAlso IsNumeric(EditValue) Then
                Dim c = Properties.CheckValue(CDec(EditValue))
                If c <> CDec(EditValue) Then EditValue = c
            End If
            MyBase.OnLeave(e)
        End Sub

        Private Sub BoxKeyDown(sender As Object, e As KeyEventArgs)
            If Properties.ReadOnly Then Return
            If e.KeyCode = Keys.Up Then DoSpin(1) : e.Handled = True
            If e.KeyCode = Keys.Down Then DoSpin(-1) : e.Handled = True
        End Sub

        Private Sub DoSpin(direction As Integer)
            Value = Value + direction * Properties.Increment
        End Sub

        ''' <summary>The designer's button, whatever its kind, is the spin pair already shown.</summary>
        Protected Overrides Function IsShown(b As EditorButton) As Boolean
            ' The button at index 2 is never shown, whatever its kind or Visible setting.
            ' DevExpress, by contrast, shows every visible button.
            Return MyBase.IsShown(b) AndAlso Properties.Buttons.IndexOf(b) <> 2
        End Function

        Protected Overrides Sub PerformButtonClick(button As EditorButton)
            MyBase.PerformButtonClick(button)
            If Properties.ReadOnly Then Return
            If button.Kind = ButtonPredefines.SpinUp OrElse button.Kind = ButtonPredefines.SpinRight Then DoSpin(1)
            If button.Kind = ButtonPredefines.SpinDown OrElse button.Kind = ButtonPredefines.SpinLeft Then DoSpin(-1)
        End Sub
    End Class

    ''' <summary>A numeric editor whose button evaluates the arithmetic typed into it.</summary>
    Public Class CalcEdit
        Inherits ButtonEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo))
            Properties.Mask.MaskType = MaskType.Numeric
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Return 0D
                Return CDec(v)
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub PerformButtonClick(button As EditorButton)
            MyBase.PerformButtonClick(button)
            If button.Kind <> ButtonPredefines.Combo OrElse Properties.ReadOnly Then Return
            Try
                ' Evaluates the box text as a DataTable expression, for example "2+3*4" gives 14,
                ' rounded to Precision. DevExpress shows a calculator popup instead. Text that
                ' does not evaluate leaves EditValue unchanged, because the exception is caught.
                Dim r = New DataTable().Compute(MaskBox.Text, Nothing)
                If r IsNot Nothing AndAlso Not IsDBNull(r) Then EditValue = Math.Round(CDec(r), Properties.Precision)
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>A text editor showing a link; Ctrl+click or double-click (or click with SingleClick)
    ''' raises OpenLink and then opens the link with the shell.</summary>
    Public Class HyperLinkEdit
        Inherits ButtonEdit

        Public Sub New()
            ' The colour is fixed to blue, so Properties.LinkColor and Properties.Image are never
            ' applied, unlike DevExpress.
            MaskBox.ForeColor = Color.Blue
            MaskBox.Font = New Font(MaskBox.Font, FontStyle.Underline)
            AddHandler MaskBox.MouseClick, Sub(s, e)
                                                If Properties.SingleClick OrElse (ModifierKeys And Keys.Control) = Keys.Control Then ShowBrowser()
                                            End Sub
            AddHandler MaskBox.DoubleClick, Sub(s, e) ShowBrowser()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Public Event OpenLink As OpenLinkEventHandler

        ''' <summary>Raises OpenLink; unless a handler set Handled, opens the link.</summary>
        Public Sub ShowBrowser()
            Dim e As New OpenLinkEventArgs(EditValue)
            RaiseEvent OpenLink(Me, e)
            Properties.RaiseOpenLink(Me, e)
            If e.Handled OrElse e.EditValue Is Nothing OrElse IsDBNull(e.EditValue) Then Return
            Dim link = Convert.ToString(e.EditValue)
            If link.Trim() = "" Then Return
            Try
                Process.Start(link)
            Catch ex As Exception
            End Try
        End Sub
    End Class

End Namespace
