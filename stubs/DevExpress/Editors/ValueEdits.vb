' Stand-in for the DevExpress WinForms suite (not available here): the check box, date, time,
' picture and colour editors with their repository items, and the check box painter.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls
    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ZoomingOperationMode
        [Default]
        MouseWheel
        ControlMouseWheel
    End Enum

    ''' <summary>The settings of a CheckEdit: caption, the values kept for checked and unchecked.</summary>
    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _caption As String = "Check"

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property GlyphAlignment As HorzAlignment
        Public Property AutoWidth As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property NullStyle As Object
        Public Property RadioGroupIndex As Integer = -1

        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
            RaiseEvent CheckStateChanged(sender, e)
        End Sub

        ''' <summary>Whether a value stands for checked.</summary>
        Public Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If RepositoryItemLookUpEditBase.KeysEqual(value, ValueChecked) Then Return True
            If TypeOf value Is Boolean Then Return CBool(value)
            Return False
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Return If(IsChecked(value), "Checked", "Unchecked")
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New CheckEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        ''' <summary>The drawing information of a check box with these settings.</summary>
        Public Function CreateViewInfo() As DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo
            Return New DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo(Me)
        End Function

        Public Function CreatePainter() As DevExpress.XtraEditors.Drawing.BaseEditPainter
            Return New DevExpress.XtraEditors.Drawing.CheckEditPainter()
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim c = TryCast(item, RepositoryItemCheckEdit)
            If c Is Nothing Then Return
            _caption = c.Caption
            ValueChecked = c.ValueChecked
            ValueUnchecked = c.ValueUnchecked
            GlyphAlignment = c.GlyphAlignment
            AddHandler CheckedChanged, Sub(s, e) c.RaiseCheckedChanged(s, e)
        End Sub
    End Class

    ''' <summary>The settings of a DateEdit; CalendarTimeProperties are the settings of its time part.</summary>
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public Sub New()
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            Mask.EditMask = "d"
            Mask.UseMaskAsDisplayFormat = False
            DisplayFormat.FormatType = FormatType.DateTime
            DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime
            EditFormat.FormatString = "d"
        End Sub

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit()
        Public Property MinValue As DateTime = DateTime.MinValue
        Public Property MaxValue As DateTime = DateTime.MinValue
        Public Property ShowToday As Boolean = True
        Public Property ShowClear As Boolean = True
        Public Property ShowWeekNumbers As Boolean
        Public Property VistaDisplayMode As DefaultBoolean
        Public Property VistaEditTime As DefaultBoolean
        Public Property CalendarTimeEditing As DefaultBoolean
        Public Property CalendarView As Object
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        ''' <summary>The value that shows as empty text.</summary>
        Public Property NullDate As Object = DateTime.MinValue

        ''' <summary>The text the user edits: the edit mask's format when set, else the edit format.</summary>
        Public Overrides Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) OrElse Object.Equals(value, NullDate) Then Return ""
            If TypeOf value Is DateTime Then
                If Mask.EditMask <> "" Then Return CDate(value).ToString(Mask.EditMask)
                If EditFormat.FormatString <> "" Then Return CDate(value).ToString(EditFormat.FormatString)
            End If
            Return Convert.ToString(value)
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) OrElse Object.Equals(value, NullDate) Then Return NullText
            If Mask.UseMaskAsDisplayFormat AndAlso Mask.EditMask <> "" AndAlso TypeOf value Is DateTime Then Return CDate(value).ToString(Mask.EditMask)
            Return DisplayFormat.GetDisplayText(value)
        End Function

        Public Overrides Function ParseEditText(text As String, ByRef ok As Boolean) As Object
            ok = True
            If text.Trim() = "" Then Return Nothing
            Dim dt As DateTime
            For Each f In {Mask.EditMask, EditFormat.FormatString, DisplayFormat.FormatString}
                If f <> "" AndAlso f.Length > 1 AndAlso DateTime.TryParseExact(text, f, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) Then Return dt
            Next
            If DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) Then Return dt
            ok = False
            Return Nothing
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "DateEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New DateEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub BeginInit()
            MyBase.BeginInit()
        End Sub
    End Class

    ''' <summary>The settings of a TimeEdit: a date-time value shown and typed through its time mask.</summary>
    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            Mask.EditMask = "T"
            Mask.UseMaskAsDisplayFormat = True
        End Sub

        Public Property TimeEditStyle As Object
        Public Property CloseUpKey As KeyShortcut
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property TimeFormat As Object
        Public Property HourFormat As Object

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            If TypeOf value Is TimeSpan Then value = DateTime.Today.Add(CType(value, TimeSpan))
            If TypeOf value Is DateTime AndAlso Mask.EditMask <> "" AndAlso DisplayFormat.FormatString = "" Then Return CDate(value).ToString(Mask.EditMask)
            Return MyBase.GetDisplayText(value)
        End Function

        Public Overrides Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If TypeOf value Is TimeSpan Then value = DateTime.Today.Add(CType(value, TimeSpan))
            If TypeOf value Is DateTime AndAlso Mask.EditMask <> "" Then Return CDate(value).ToString(Mask.EditMask)
            Return Convert.ToString(value)
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TimeEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New TimeEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

    ''' <summary>The settings of a PictureEdit.</summary>
    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _sizeMode As PictureSizeMode = PictureSizeMode.Clip

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ShowMenu As Boolean = True
        Public Property ShowZoomSubMenu As DefaultBoolean
        Public Property ShowScrollBars As Boolean
        Public Property AllowZoom As DefaultBoolean
        Public Property AllowScrollViaMouseDrag As Boolean
        Public Property ZoomPercent As Double = 100
        Public Property ZoomingOperationMode As ZoomingOperationMode
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PictureStoreMode As Object
        Public Property CustomHeight As Integer
        Public Property ShowCameraMenuItem As Object
        Public Property OptionsMask As Object

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "PictureEdit"
            End Get
        End Property

        Public Overrides Function GetDisplayText(value As Object) As String
            Return ""
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New PictureEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim p = TryCast(item, RepositoryItemPictureEdit)
            If p Is Nothing Then Return
            _sizeMode = p.SizeMode
            ShowMenu = p.ShowMenu
        End Sub
    End Class

    ''' <summary>The settings of a colour editor; with StoreColorAsInteger the value is the ARGB integer.</summary>
    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase

        Public Property StoreColorAsInteger As Boolean
        Public Property AutomaticColor As Color = Color.Black
        Public Property ShowColorDialog As Boolean = True
        Public Property ColorAlignment As HorzAlignment
        Public Property ShowSystemColors As Boolean = True
        Public Property ShowWebColors As Boolean = True
        Public Property ShowCustomColors As Boolean = True

        Public Function ToColor(value As Object) As Color
            If value Is Nothing OrElse IsDBNull(value) Then Return Color.Empty
            If TypeOf value Is Color Then Return CType(value, Color)
            If IsNumeric(value) Then Return Color.FromArgb(CInt(value))
            Return Color.FromName(Convert.ToString(value))
        End Function

        Public Function FromColor(c As Color) As Object
            If StoreColorAsInteger Then Return c.ToArgb()
            Return c
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim c = ToColor(value)
            Return If(c.IsNamedColor, c.Name, String.Format("{0}, {1}, {2}", c.R, c.G, c.B))
        End Function

        Public Overrides Function ParseEditText(text As String, ByRef ok As Boolean) As Object
            ok = True
            If text.Trim() = "" Then Return Nothing
            Dim parts = text.Split(","c)
            If parts.Length = 3 AndAlso parts.All(Function(p) IsNumeric(p.Trim())) Then
                Return FromColor(Color.FromArgb(CInt(parts(0).Trim()), CInt(parts(1).Trim()), CInt(parts(2).Trim())))
            End If
            Dim c = Color.FromName(text.Trim())
            ok = c.IsKnownColor
            Return If(ok, FromColor(c), Nothing)
        End Function

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ColorEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ColorEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim c = TryCast(item, RepositoryItemColorEdit)
            If c Is Nothing Then Return
            StoreColorAsInteger = c.StoreColorAsInteger
            AutomaticColor = c.AutomaticColor
        End Sub
    End Class

    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ColorPickEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ColorPickEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.CustomEditor
    ''' <summary>A repository item that shows any control in a grid cell.</summary>
    Public Class RepositoryItemAnyControl
        Inherits DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property Control As Control
        Public Property AllowFocusedAppearance As Boolean
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "AnyControlEdit"
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ViewInfo

    ''' <summary>What a painter needs to draw an editor: its bounds, value and appearance.</summary>
    Public Class BaseEditViewInfo
        Public Sub New(item As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditValue As Object
        Public Property Bounds As Rectangle
        Public ReadOnly Property PaintAppearance As New AppearanceObject()
        Public Property State As DevExpress.Utils.Drawing.ObjectState

        Public Overridable Sub CalcViewInfo(g As Graphics)
        End Sub

        Public Overridable Sub CalcViewInfo(g As Graphics, buttons As MouseButtons, mousePosition As Point, bounds As Rectangle)
            Me.Bounds = bounds
            CalcViewInfo(g)
        End Sub
    End Class

    ''' <summary>A check box's drawing information: the glyph rectangle centred in the bounds.</summary>
    Public Class CheckEditViewInfo
        Inherits BaseEditViewInfo
        Public Sub New(item As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
            MyBase.New(item)
        End Sub
        Public Property CheckMarkRect As Rectangle

        Public Overrides Sub CalcViewInfo(g As Graphics)
            Dim s = Math.Min(13, Math.Min(Bounds.Width, Bounds.Height))
            CheckMarkRect = New Rectangle(Bounds.X + (Bounds.Width - s) \ 2, Bounds.Y + (Bounds.Height - s) \ 2, s, s)
        End Sub

        Public ReadOnly Property Checked As Boolean
            Get
                Return CType(Item, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit).IsChecked(EditValue)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Drawing

    ''' <summary>The graphics and view information a painter draws with.</summary>
    Public Class ControlGraphicsInfoArgs
        Public Sub New(viewInfo As DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo, cache As DevExpress.Utils.Drawing.GraphicsCache, bounds As Rectangle)
            Me.ViewInfo = viewInfo
            Me.Cache = cache
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property ViewInfo As DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Graphics As Graphics
            Get
                Return Cache.Graphics
            End Get
        End Property
    End Class

    Public Class BaseEditPainter
        Public Overridable Sub Draw(info As ControlGraphicsInfoArgs)
        End Sub
    End Class

    ''' <summary>Draws a check box glyph, checked or not, for a CheckEditViewInfo.</summary>
    Public Class CheckEditPainter
        Inherits BaseEditPainter
        Public Overrides Sub Draw(info As ControlGraphicsInfoArgs)
            Dim vi = TryCast(info.ViewInfo, DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo)
            If vi Is Nothing Then Return
            If vi.CheckMarkRect.IsEmpty Then vi.CalcViewInfo(info.Graphics)
            ControlPaint.DrawCheckBox(info.Graphics, vi.CheckMarkRect, If(vi.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A check box editor on a WinForms CheckBox; EditValue is ValueChecked or ValueUnchecked.</summary>
    Public Class CheckEdit
        Inherits BaseEdit

        Private ReadOnly _box As CheckBox
        Private _updating As Boolean

        Public Sub New()
            _box = New CheckBox() With {.Dock = DockStyle.Fill, .AutoSize = False}
            Controls.Add(_box)
            HookInner(_box)
            AddHandler _box.CheckedChanged, AddressOf BoxCheckedChanged
            Size = New Size(75, 19)
            EditValue = False
            RefreshFromProperties()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
            End Get
        End Property

        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Property Checked As Boolean
            Get
                Return Properties.IsChecked(EditValue)
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                ' Never gives CheckState.Indeterminate in this stub, and setting Indeterminate
                ' stores the unchecked value. DevExpress's CheckEdit has a grayed state, shown as
                ' Indeterminate, when AllowGrayed is set; here AllowGrayed and ValueGrayed are not
                ' read by IsChecked or by this property.
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property

        ''' <summary>The caption (Properties.Caption).</summary>
        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property

        Private Sub BoxCheckedChanged(sender As Object, e As EventArgs)
            If _updating Then Return
            If Properties.ReadOnly Then
                OnEditValueSet()
                Return
            End If
            SetEditValueCore(If(_box.Checked, Properties.ValueChecked, Properties.ValueUnchecked), True)
        End Sub

        Protected Overrides Sub OnEditValueSet()
            If _box Is Nothing Then Return
            _updating = True
            _box.Checked = Checked
            _updating = False
        End Sub

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me, EventArgs.Empty)
        End Sub

        Protected Friend Overrides Sub RefreshFromProperties()
            If _box Is Nothing Then Return
            _box.Text = Properties.Caption
            _box.AutoCheck = Not Properties.ReadOnly
            Dim a = Properties.Appearance
            If a.Options.UseFont AndAlso a.HasFont Then _box.Font = a.Font
            If a.ForeColor <> Color.Empty Then _box.ForeColor = a.ForeColor
            If a.BackColor <> Color.Empty Then _box.BackColor = a.BackColor
            _box.CheckAlign = If(Properties.GlyphAlignment = HorzAlignment.Far, ContentAlignment.MiddleRight,
                                 If(Properties.GlyphAlignment = HorzAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            If Properties.CheckStyle = CheckStyles.Radio Then _box.Appearance = System.Windows.Forms.Appearance.Normal
            If Properties.AutoWidth Then Width = _box.PreferredSize.Width
            OnEditValueSet()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Not _box.Focused Then _box.Focus()
        End Sub

        Public Sub Toggle()
            Checked = Not Checked
        End Sub
    End Class

    ''' <summary>A date editor: typed dates in its mask, or a calendar in the popup. EditValue is a Date or Nothing.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemDateEdit)
            End Get
        End Property

        Public Event DateTimeChanged As EventHandler

        ''' <summary>The value as a Date; DateTime.MinValue when there is none.</summary>
        Public Property DateTime As DateTime
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) Then Return DateTime.MinValue
                If TypeOf v Is DateTime Then Return CDate(v)
                Dim d As DateTime
                Return If(DateTime.TryParse(Convert.ToString(v), d), d, DateTime.MinValue)
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property

        Public Property DateTimeOffset As DateTimeOffset
            Get
                Return New DateTimeOffset(DateTime)
            End Get
            Set(value As DateTimeOffset)
                DateTime = value.DateTime
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                If TypeOf value Is String Then
                    Dim ok As Boolean
                    value = Properties.ParseEditText(CStr(value), ok)
                End If
                MyBase.EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent DateTimeChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The drop-down's own font: the calendar takes it before the panel is sized from it.</summary>
        Private Shared ReadOnly CalendarFont As Font = SystemFonts.MessageBoxFont

        ''' <summary>A month calendar on the current date; picking a day closes the popup with it (keeping the time of day).</summary>
        Protected Overrides Function CreatePopupControl() As Control
            ' The calendar takes only ShowToday, ShowWeekNumbers, MinValue and MaxValue from the
            ' properties. FirstDayOfWeek, CalendarView and the Vista settings are not applied
            ' here, whereas DevExpress's calendar follows FirstDayOfWeek.
            Dim cal As New MonthCalendar() With {.Font = CalendarFont, .MaxSelectionCount = 1, .ShowToday = Properties.ShowToday, .ShowWeekNumbers = Properties.ShowWeekNumbers}
            Dim cur = DateTime
            If cur <> DateTime.MinValue Then cal.SetDate(cur)
            If Properties.MinValue <> DateTime.MinValue Then cal.MinDate = Properties.MinValue
            If Properties.MaxValue <> DateTime.MinValue Then cal.MaxDate = Properties.MaxValue
            Dim panel As New Panel()
            cal.Dock = DockStyle.Top
            Dim buttons As New FlowLayoutPanel() With {.Font = CalendarFont, .Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft}
            If Properties.ShowClear Then
                Dim clear As New Button() With {.Text = "Clear", .AutoSize = True}
                AddHandler clear.Click, Sub(s, e) ClosePopupWithValue(Nothing)
                buttons.Controls.Add(clear)
            End If
            Dim today As New Button() With {.Text = "Today", .AutoSize = True}
            AddHandler today.Click, Sub(s, e) ClosePopupWithValue(WithTime(Date.Today, cur))
            buttons.Controls.Add(today)
            buttons.Height = today.PreferredSize.Height + today.Margin.Vertical + buttons.Padding.Vertical
            panel.Size = New Size(cal.Size.Width, cal.Size.Height + buttons.Height)
            panel.Controls.Add(cal)
            panel.Controls.Add(buttons)
            AddHandler cal.DateSelected, Sub(s, e) ClosePopupWithValue(WithTime(e.Start, cur))
            AddHandler cal.KeyDown, Sub(s, e)
                                        If e.KeyCode = Keys.Enter Then ClosePopupWithValue(WithTime(cal.SelectionStart, cur))
                                        If e.KeyCode = Keys.Escape Then CancelPopup()
                                    End Sub
            Return panel
        End Function

        Private Shared Function WithTime(day As Date, current As DateTime) As DateTime
            If current = DateTime.MinValue Then Return day.Date
            Return day.Date.Add(current.TimeOfDay)
        End Function

        Protected Overrides Sub OnPopupShown(popupControl As Control)
            Dim cal = popupControl.Controls.OfType(Of MonthCalendar)().FirstOrDefault()
            If cal IsNot Nothing Then cal.Focus()
        End Sub
    End Class

    ''' <summary>A time editor: the time typed in its mask, or moved with the spin buttons (the hour before the
    ''' first separator, else the minute). EditValue and Time are a Date.</summary>
    Public Class TimeEdit
        Inherits ButtonEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinUp) With {.Width = 14})
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinDown) With {.Width = 14})
            EditValue = Date.Today
            AddHandler MaskBox.KeyDown, Sub(s, e)
                                            If Properties.ReadOnly Then Return
                                            If e.KeyCode = Keys.Up Then Spin(1) : e.Handled = True
                                            If e.KeyCode = Keys.Down Then Spin(-1) : e.Handled = True
                                        End Sub
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit)
            End Get
        End Property

        Public Property Time As DateTime
            Get
                Dim v = EditValue
                If TypeOf v Is DateTime Then Return CDate(v)
                If TypeOf v Is TimeSpan Then Return DateTime.MinValue.Add(CType(v, TimeSpan))
                Dim d As DateTime
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso DateTime.TryParse(Convert.ToString(v), d) Then Return d
                Return DateTime.MinValue
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ParseText(text As String, ByRef ok As Boolean) As Object
            ok = True
            If text.Trim() = "" Then Return Nothing
            Dim baseDay = If(TypeOf EditValue Is DateTime, CDate(EditValue).Date, Date.Today)
            Dim d As DateTime
            If Properties.Mask.EditMask <> "" AndAlso DateTime.TryParseExact(text, Properties.Mask.EditMask, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                Return baseDay.Add(d.TimeOfDay)
            End If
            If DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then
                Return If(d.Date = DateTime.MinValue.Date, baseDay.Add(d.TimeOfDay), d)
            End If
            ok = False
            Return Nothing
        End Function

        ''' <summary>
        ''' Moves only the hour or the minute, chosen by where the caret sits relative to the first
        ''' ':' or '.'. A caret in the seconds part still changes the minute. DevExpress's masked
        ''' time editor spins whichever section is under the caret.
        ''' </summary>
        Private Sub Spin(direction As Integer)
            Dim t = Time
            If t = DateTime.MinValue Then t = Date.Today
            Dim sep = MaskBox.Text.IndexOfAny({":"c, "."c})
            Dim onHour = sep < 0 OrElse MaskBox.SelectionStart <= sep
            Dim caret = MaskBox.SelectionStart
            Time = If(onHour, t.AddHours(direction), t.AddMinutes(direction))
            MaskBox.SelectionStart = Math.Min(caret, MaskBox.Text.Length)
        End Sub

        ''' <summary>The designer's button, whatever its kind, is the spin pair already shown.</summary>
        Protected Overrides Function IsShown(b As EditorButton) As Boolean
            Return MyBase.IsShown(b) AndAlso Properties.Buttons.IndexOf(b) <> 2
        End Function

        Protected Overrides Sub PerformButtonClick(button As EditorButton)
            MyBase.PerformButtonClick(button)
            If Properties.ReadOnly Then Return
            If button.Kind = ButtonPredefines.SpinUp Then Spin(1)
            If button.Kind = ButtonPredefines.SpinDown Then Spin(-1)
        End Sub
    End Class

    ''' <summary>A picture editor on a WinForms PictureBox. EditValue is the Image or the image bytes
    ''' (as read from the database); the context menu loads, saves, copies, pastes and deletes it.</summary>
    Public Class PictureEdit
        Inherits BaseEdit

        Private ReadOnly _box As PictureBox
        Private _image As Image

        Public Sub New()
            _box = New PictureBox() With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Normal}
            Controls.Add(_box)
            HookInner(_box)
            Size = New Size(100, 96)
            RefreshFromProperties()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit)
            End Get
        End Property

        Public Event ImageChanged As EventHandler

        ''' <summary>The image shown (made from the bytes when EditValue holds bytes).</summary>
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnEditValueSet()
            If _box Is Nothing Then Return
            Dim v = EditValue
            If TypeOf v Is Image Then
                _image = CType(v, Image)
            ElseIf TypeOf v Is Byte() Then
                Try
                    _image = Image.FromStream(New IO.MemoryStream(CType(v, Byte())))
                Catch ex As Exception
                    _image = Nothing
                End Try
            Else
                _image = Nothing
            End If
            _box.Image = _image
            RaiseEvent ImageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Friend Overrides Sub RefreshFromProperties()
            If _box Is Nothing Then Return
            Select Case Properties.SizeMode
                ' StretchHorizontal and StretchVertical stretch the image both ways in this stub.
                ' In DevExpress they stretch along one axis only.
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical
                    _box.SizeMode = PictureBoxSizeMode.StretchImage
                ' Squeeze is shown as Zoom here, so a small picture is enlarged to fill the box.
                ' DevExpress's Squeeze only shrinks pictures larger than the editor and shows
                ' smaller ones at their own size. PictureAlignment, ZoomPercent and AllowZoom are
                ' not applied in this stub.
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze
                    _box.SizeMode = PictureBoxSizeMode.Zoom
                Case Else
                    _box.SizeMode = PictureBoxSizeMode.CenterImage
            End Select
            If Properties.Appearance.BackColor <> Color.Empty Then _box.BackColor = Properties.Appearance.BackColor
            _box.ContextMenuStrip = If(Properties.ShowMenu, BuildMenu(), Nothing)
        End Sub

        Private Function BuildMenu() As ContextMenuStrip
            Dim m As New ContextMenuStrip()
            Dim cut = m.Items.Add("Cut", Nothing, Sub(s, e) CutImage())
            Dim copy = m.Items.Add("Copy", Nothing, Sub(s, e) CopyImage())
            Dim paste = m.Items.Add("Paste", Nothing, Sub(s, e) PasteImage())
            Dim del = m.Items.Add("Delete", Nothing, Sub(s, e) If Not Properties.ReadOnly Then EditValue = Nothing)
            m.Items.Add(New ToolStripSeparator())
            Dim load = m.Items.Add("Load...", Nothing, Sub(s, e) LoadImage())
            Dim save = m.Items.Add("Save...", Nothing, Sub(s, e) SaveImage())
            AddHandler m.Opening, Sub(s, e)
                                      Dim has = _image IsNot Nothing
                                      cut.Enabled = has AndAlso Not Properties.ReadOnly
                                      copy.Enabled = has
                                      del.Enabled = has AndAlso Not Properties.ReadOnly
                                      save.Enabled = has
                                      paste.Enabled = Not Properties.ReadOnly AndAlso Clipboard.ContainsImage()
                                      load.Enabled = Not Properties.ReadOnly
                                  End Sub
            Return m
        End Function

        Public Sub CutImage()
            CopyImage()
            If Not Properties.ReadOnly Then EditValue = Nothing
        End Sub

        Public Sub CopyImage()
            If _image IsNot Nothing Then Clipboard.SetImage(_image)
        End Sub

        Public Sub PasteImage()
            If Not Properties.ReadOnly AndAlso Clipboard.ContainsImage() Then SetUserValue(Clipboard.GetImage())
        End Sub

        ''' <summary>Lets the user pick an image file and shows it.</summary>
        Public Sub LoadImage()
            Using d As New OpenFileDialog() With {.Filter = "Image files|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.tiff;*.ico|All files|*.*"}
                If d.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                Using fs = IO.File.OpenRead(d.FileName)
                    SetUserValue(New Bitmap(Image.FromStream(fs)))
                End Using
            End Using
        End Sub

        Public Sub SaveImage()
            If _image Is Nothing Then Return
            Using d As New SaveFileDialog() With {.Filter = "PNG|*.png|JPEG|*.jpg|Bitmap|*.bmp"}
                If d.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                Dim fmt = If(d.FilterIndex = 2, Imaging.ImageFormat.Jpeg, If(d.FilterIndex = 3, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png))
                _image.Save(d.FileName, fmt)
            End Using
        End Sub

        ''' <summary>A value set by the user: bytes when the editor held bytes, else the image.</summary>
        Private Sub SetUserValue(img As Image)
            If TypeOf EditValue Is Byte() Then
                Using ms As New IO.MemoryStream()
                    img.Save(ms, Imaging.ImageFormat.Png)
                    EditValue = ms.ToArray()
                End Using
            Else
                EditValue = img
            End If
        End Sub
    End Class

    ''' <summary>A colour editor: the colour typed by name or "r, g, b", or chosen in a colour dialog.</summary>
    Public Class ColorEdit
        Inherits PopupBaseEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo))
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemColorEdit)
            End Get
        End Property

        Public Property Color As Color
            Get
                Return Properties.ToColor(EditValue)
            End Get
            Set(value As Color)
                EditValue = Properties.FromColor(value)
            End Set
        End Property

        ''' <summary>
        ''' Opens a WinForms ColorDialog instead of a drop-down palette. ShowSystemColors,
        ''' ShowWebColors, ShowCustomColors and ShowColorDialog are therefore never read.
        ''' DevExpress's ColorEdit shows a drop-down with tabs of custom, web and system colours.
        ''' </summary>
        Public Overrides Sub ShowPopup()
            If Properties.ReadOnly Then Return
            Using d As New ColorDialog() With {.Color = If(Color.IsEmpty, Properties.AutomaticColor, Color), .FullOpen = True}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Adds nothing to ColorEdit beyond its repository item type, so it opens the same ColorDialog.
    ''' DevExpress's ColorPickEdit has its own picker popup.
    ''' </summary>
    Public Class ColorPickEdit
        Inherits ColorEdit

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit)
            End Get
        End Property
    End Class

End Namespace
