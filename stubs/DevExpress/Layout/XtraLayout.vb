' Stand-in for the DevExpress WinForms suite (not available here): the layout control. Items keep
' the bounds the designer gave them (Location/Size inside their group); the control places each
' item's Control there with its caption as a label, stretches the rows and columns that can grow
' when it is bigger than designed, draws bordered groups as frames and tabbed groups as tab pages.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    ''' <summary>Space around an item or inside a group, given as (left, right, top, bottom).</summary>
    Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    ''' <summary>An element of a layout: its bounds inside its group, caption settings and visibility.</summary>
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _text As String = ""
        Private _textVisible As Boolean = True
        Private _visibility As LayoutVisibility = LayoutVisibility.Always
        Private _padding As DevExpress.XtraLayout.Utils.Padding?
        Friend _owner As LayoutControl
        Friend _host As Control
        Friend _caption As Label
        Friend _bounds As Rectangle

        Public Property Name As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property AllowHotTrack As Boolean = True
        Public Property CustomizationFormText As String = ""
        Public Property TextSize As Size
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer = -1
        Public Property TextAlignMode As TextAlignModeItem
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject()
        ''' <summary>
        ''' This stub never reads AppearanceItemCaptionDisabled, so the caption of a disabled
        ''' control keeps the normal caption look. DevExpress applies this appearance to it.
        ''' </summary>
        Public ReadOnly Property AppearanceItemCaptionDisabled As New AppearanceObject()
        Public Property Parent As LayoutGroup

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Changed()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(value As Boolean)
                _textVisible = value
                Changed()
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                If _visibility = value Then Return
                _visibility = value
                Changed()
            End Set
        End Property

        Public Property Padding As DevExpress.XtraLayout.Utils.Padding
            Get
                Return If(_padding, New DevExpress.XtraLayout.Utils.Padding(DefaultPadding))
            End Get
            Set(value As DevExpress.XtraLayout.Utils.Padding)
                _padding = value
                Changed()
            End Set
        End Property

        Friend ReadOnly Property HasPadding As Boolean
            Get
                Return _padding.HasValue
            End Get
        End Property

        Protected Overridable ReadOnly Property DefaultPadding As Integer
            Get
                Return 2
            End Get
        End Property

        ''' <summary>The layout control the item belongs to (through its groups).</summary>
        Public ReadOnly Property Owner As LayoutControl
            Get
                If _owner IsNot Nothing Then Return _owner
                Return If(Parent Is Nothing, Nothing, Parent.Owner)
            End Get
        End Property

        ''' <summary>True when the item or one of its groups is hidden.</summary>
        Friend ReadOnly Property IsHidden As Boolean
            Get
                If _visibility = LayoutVisibility.Never OrElse _visibility = LayoutVisibility.OnlyInCustomization Then Return True
                If Parent IsNot Nothing Then Return Parent.IsHidden
                Return Owner Is Nothing OrElse Owner.Root IsNot Me
            End Get
        End Property

        Protected Sub Changed()
            Dim o = Owner
            If o IsNot Nothing Then o.RequestLayout()
        End Sub

        ''' <summary>True when the item's MinSize holds it at its designed length along the axis.</summary>
        Friend Function KeepsMin(horizontal As Boolean) As Boolean
            Dim m = If(horizontal, MinSize.Width, MinSize.Height)
            Return SizeConstraintsType = SizeConstraintsType.Custom AndAlso m > 0 AndAlso m >= If(horizontal, Size.Width, Size.Height)
        End Function

        ''' <summary>True when the item keeps its designed length along the axis.</summary>
        Friend Overridable Function IsFixed(horizontal As Boolean) As Boolean
            ' With Custom constraints, any positive MaxSize holds the item at its designed length
            ' along that axis in this stub. DevExpress lets the item size vary between MinSize and
            ' MaxSize.
            If SizeConstraintsType <> SizeConstraintsType.Custom Then Return False
            Return If(horizontal, MaxSize.Width > 0, MaxSize.Height > 0)
        End Function

        Friend Overridable Sub Build(host As Control)
            _host = host
        End Sub

        Friend Overridable Sub Place(r As Rectangle)
            _bounds = r
        End Sub

        Friend Overridable Sub Hide()
            If _caption IsNot Nothing Then _caption.Visible = False
        End Sub

        ''' <summary>Shows the caption label in r with the item's caption font and colour.</summary>
        Friend Sub ShowCaption(r As Rectangle, align As ContentAlignment)
            If _caption Is Nothing Then
                _caption = New Label() With {.AutoSize = False, .BackColor = Color.Transparent, .UseMnemonic = False}
                _host.Controls.Add(_caption)
                _caption.BringToFront()
            End If
            _caption.Font = CaptionFont()
            _caption.ForeColor = If(AppearanceItemCaption.ForeColor <> Color.Empty, AppearanceItemCaption.ForeColor, SystemColors.ControlText)
            _caption.Text = _text
            _caption.TextAlign = align
            _caption.Bounds = r
            _caption.Visible = True
        End Sub

        ''' <summary>The item's caption font, else the nearest group's, else the control's.</summary>
        Friend Function CaptionFont() As Font
            If AppearanceItemCaption.HasFont Then Return AppearanceItemCaption.Font
            Dim g = Parent
            While g IsNot Nothing
                If g.AppearanceItemCaption.HasFont Then Return g.AppearanceItemCaption.Font
                g = g.Parent
            End While
            Return _host.Font
        End Function

        Friend Function CaptionWidth() As Integer
            If TextAlignMode = TextAlignModeItem.AutoSize OrElse TextSize.Width <= 0 Then Return TextRenderer.MeasureText(_text, CaptionFont()).Width
            Return TextSize.Width
        End Function

        Friend Function CaptionHeight() As Integer
            Return Math.Max(TextSize.Height, CaptionFont().Height)
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An item that shows one control with a caption.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private _control As Control
        Private _hidControl As Boolean
        Private _design As Size ' the control's size when it was given, as designed

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                _design = If(value Is Nothing, System.Drawing.Size.Empty, value.Size)
                Changed()
            End Set
        End Property

        Friend Overrides Function IsFixed(horizontal As Boolean) As Boolean
            If MyBase.IsFixed(horizontal) OrElse horizontal Then Return MyBase.IsFixed(horizontal)
            ' A control no taller than one line of text keeps its height, as does an item that holds
            ' such a control as designed.
            Dim loc = CaptionLocation()
            Dim h = Size.Height - Padding.Top - Padding.Bottom - If(TextVisible AndAlso (loc = Locations.Top OrElse loc = Locations.Bottom), TextSize.Height + 3, 0)
            Return h <= 30 OrElse (_design.Height <= 30 AndAlso h <= _design.Height + 10)
        End Function

        ''' <summary>Where the caption stands: one set beside the control stands above it when the
        ''' item's designed size holds the control as designed (give or take a few pixels) only that way.</summary>
        Private Function CaptionLocation() As Locations
            ' When TextLocation is not Top or Bottom, this stub moves the caption above the
            ' control if only that arrangement fits the designed size. DevExpress always places
            ' the caption where TextLocation, or the group's default for it, says.
            If TextLocation = Locations.Top OrElse TextLocation = Locations.Bottom OrElse _design.IsEmpty OrElse _host Is Nothing Then Return TextLocation
            Dim w = Size.Width - Padding.Left - Padding.Right, h = Size.Height - Padding.Top - Padding.Bottom
            Dim th = If(TextSize.Height > 0, TextSize.Height, CaptionHeight())
            If w - CaptionWidth() - If(TextToControlDistance < 0, 5, TextToControlDistance) < _design.Width - 10 AndAlso h >= _design.Height + th + 3 Then Return Locations.Top
            Return TextLocation
        End Function

        Friend Overrides Sub Build(host As Control)
            MyBase.Build(host)
            If _control IsNot Nothing AndAlso _control.Parent IsNot host Then host.Controls.Add(_control)
        End Sub

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            Dim p = Padding
            Dim inner As New Rectangle(r.X + p.Left, r.Y + p.Top, Math.Max(0, r.Width - p.Left - p.Right), Math.Max(0, r.Height - p.Top - p.Bottom))
            Dim ctl = inner
            If TextVisible Then
                Dim th = CaptionHeight()
                Dim tw = CaptionWidth()
                Dim dist = TextToControlDistance
                Dim loc = CaptionLocation()
                Select Case loc
                    Case Locations.Top, Locations.Bottom
                        If dist < 0 Then dist = 3
                        ' In an item too short for both, its padding and then the caption's room give way before the
                        ' control goes below its designed height or one line of its text (a text box's: font + 7).
                        Dim need = If(_control Is Nothing, 0, Math.Min(_design.Height, _control.Font.Height + 7))
                        If inner.Height < th + dist + need Then inner = New Rectangle(inner.X, r.Y, inner.Width, r.Height)
                        Dim capH = Math.Max(0, Math.Min(th + dist, inner.Height - need))
                        ctl = New Rectangle(inner.X, inner.Y, inner.Width, inner.Height - capH)
                        If loc = Locations.Top Then
                            ctl.Y += capH
                            ShowCaption(New Rectangle(inner.X, inner.Y, inner.Width, capH), ContentAlignment.BottomLeft)
                        Else
                            ShowCaption(New Rectangle(inner.X, ctl.Bottom, inner.Width, capH), ContentAlignment.TopLeft)
                        End If
                    Case Else
                        If dist < 0 Then dist = 5
                        ' The caption gives way before the control goes below its designed width (or half
                        ' the item).
                        tw = Math.Max(0, Math.Min(tw, inner.Width - dist - Math.Min(_design.Width, inner.Width \ 2)))
                        ctl = New Rectangle(inner.X, inner.Y, Math.Max(0, inner.Width - tw - dist), inner.Height)
                        Dim lineH = Math.Min(inner.Height, Math.Max(th, If(_control Is Nothing, th, Math.Min(_control.Height, 24))))
                        If loc = Locations.Right Then
                            ShowCaption(New Rectangle(ctl.Right + dist, inner.Y, tw, lineH), ContentAlignment.MiddleLeft)
                        Else
                            ctl.X += tw + dist
                            ShowCaption(New Rectangle(inner.X, inner.Y, tw, lineH), ContentAlignment.MiddleLeft)
                        End If
                End Select
            ElseIf _caption IsNot Nothing Then
                _caption.Visible = False
            End If
            If _control Is Nothing Then Return
            If _control.Parent IsNot _host Then _host.Controls.Add(_control)
            _control.Bounds = ctl
            If _hidControl Then
                _control.Visible = True
                _hidControl = False
            End If
        End Sub

        Friend Overrides Sub Hide()
            MyBase.Hide()
            If _control IsNot Nothing AndAlso _control.Visible Then
                _control.Visible = False
                _hidControl = True
            End If
        End Sub
    End Class

    ''' <summary>Blank space between items; it grows unless its size is constrained.</summary>
    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    ''' <summary>A caption with no control.</summary>
    Public Class SimpleLabelItem
        Inherits BaseLayoutItem

        Friend Overrides Function IsFixed(horizontal As Boolean) As Boolean
            Return Not horizontal OrElse MyBase.IsFixed(horizontal)
        End Function

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            Dim p = Padding
            Dim top = AppearanceItemCaption.Options.UseTextOptions AndAlso AppearanceItemCaption.TextOptions.VAlignment = VertAlignment.Top
            ShowCaption(New Rectangle(r.X + p.Left, r.Y + p.Top, Math.Max(0, r.Width - p.Left - p.Right), Math.Max(0, r.Height - p.Top - p.Bottom)),
                        If(top, ContentAlignment.TopLeft, ContentAlignment.MiddleLeft))
        End Sub
    End Class

    ''' <summary>A thin line across the layout.</summary>
    Public Class SimpleSeparator
        Inherits BaseLayoutItem

        Private _line As Label

        Public Sub New()
            TextVisible = False
        End Sub

        Friend Overrides Function IsFixed(horizontal As Boolean) As Boolean
            Return If(horizontal, Size.Width <= Size.Height, Size.Height < Size.Width)
        End Function

        Friend Overrides Sub Build(host As Control)
            MyBase.Build(host)
            _line = New Label() With {.AutoSize = False, .BorderStyle = BorderStyle.Fixed3D}
            host.Controls.Add(_line)
        End Sub

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            _line.Bounds = If(r.Width >= r.Height, New Rectangle(r.X, r.Y + r.Height \ 2 - 1, r.Width, 2), New Rectangle(r.X + r.Width \ 2 - 1, r.Y, 2, r.Height))
            _line.Visible = True
        End Sub

        Friend Overrides Sub Hide()
            If _line IsNot Nothing Then _line.Visible = False
        End Sub
    End Class

    ''' <summary>A bar the user drags to move the items on its two sides.</summary>
    Public Class SplitterItem
        Inherits BaseLayoutItem

        Private _bar As Control
        Private _dragFrom As Integer

        Public Sub New()
            TextVisible = False
        End Sub

        Private ReadOnly Property Vertical As Boolean
            Get
                Return Size.Height >= Size.Width
            End Get
        End Property

        Friend Overrides Function IsFixed(horizontal As Boolean) As Boolean
            Return horizontal = Vertical
        End Function

        ''' <summary>Where the bar stands, across its own direction, in the layout control.</summary>
        Public Property Position As Integer
            Get
                Return If(Vertical, _bounds.X, _bounds.Y)
            End Get
            Set(value As Integer)
                MoveBy(value - Position)
            End Set
        End Property

        ''' <summary>Moves the bar and resizes the items that touch it in its group.</summary>
        Private Sub MoveBy(delta As Integer)
            If delta = 0 OrElse Parent Is Nothing Then Return
            Dim a = If(Vertical, Location.X, Location.Y)
            Dim b = a + If(Vertical, Size.Width, Size.Height)
            Dim before = Parent.Items.Where(Function(i) i IsNot Me AndAlso If(Vertical, i.Location.X + i.Size.Width, i.Location.Y + i.Size.Height) = a).ToList()
            Dim after = Parent.Items.Where(Function(i) i IsNot Me AndAlso If(Vertical, i.Location.X, i.Location.Y) = b).ToList()
            If before.Any(Function(i) If(Vertical, i.Size.Width, i.Size.Height) + delta < 10) OrElse
               after.Any(Function(i) If(Vertical, i.Size.Width, i.Size.Height) - delta < 10) Then Return
            Dim d = If(Vertical, New Size(delta, 0), New Size(0, delta))
            For Each i In before
                i.Size += d
            Next
            For Each i In after
                i.Location += d
                i.Size -= d
            Next
            Location += d
            Changed()
        End Sub

        Friend Overrides Sub Build(host As Control)
            MyBase.Build(host)
            _bar = New Control() With {.Cursor = If(Vertical, Cursors.VSplit, Cursors.HSplit)}
            AddHandler _bar.MouseDown, Sub(s, e) _dragFrom = If(Vertical, e.X, e.Y)
            AddHandler _bar.MouseUp, Sub(s, e) If e.Button = MouseButtons.Left Then MoveBy(If(Vertical, e.X, e.Y) - _dragFrom)
            host.Controls.Add(_bar)
            _bar.BringToFront()
        End Sub

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            _bar.Bounds = r
            _bar.Visible = True
        End Sub

        Friend Overrides Sub Hide()
            If _bar IsNot Nothing Then _bar.Visible = False
        End Sub
    End Class

    Public Class LayoutItemCollection
        Inherits Collection(Of BaseLayoutItem)

        Private ReadOnly _group As LayoutGroup

        Friend Sub New(group As LayoutGroup)
            _group = group
        End Sub

        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            If _group IsNot Nothing Then item.Parent = _group
        End Sub
    End Class

    ''' <summary>What groups share: appearances and the children laid out inside.</summary>
    Public MustInherit Class LayoutGroup
        Inherits BaseLayoutItem

        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As LayoutItemCollection
        ''' <summary>
        ''' This stub uses only AppearanceGroup's font, for a framed group's caption, and never
        ''' applies AppearanceTabPage. DevExpress also applies the colours of these appearances to
        ''' the group and its tab page.
        ''' </summary>
        Public ReadOnly Property AppearanceGroup As New AppearanceObject()
        Public ReadOnly Property AppearanceTabPage As New DevExpress.XtraTab.PageAppearance()

        Protected Overrides ReadOnly Property DefaultPadding As Integer
            Get
                Return 9
            End Get
        End Property

        Friend Overridable ReadOnly Property Children As IEnumerable(Of BaseLayoutItem)
            Get
                Return Items
            End Get
        End Property

        Friend Overrides Function IsFixed(horizontal As Boolean) As Boolean
            If MyBase.IsFixed(horizontal) Then Return True
            Dim shown = Children.Where(Function(i) Not i.IsHidden).ToList()
            Return shown.Count > 0 AndAlso shown.All(Function(i) i.IsFixed(horizontal))
        End Function

        Friend Overrides Sub Build(host As Control)
            MyBase.Build(host)
            For Each i In Children
                i.Build(host)
            Next
        End Sub

        Friend Overrides Sub Hide()
            MyBase.Hide()
            For Each i In Children
                i.Hide()
            Next
        End Sub

        ''' <summary>Lays the items out in content, a rectangle that stands for designed size design.</summary>
        Friend Shared Sub Arrange(items As IList(Of BaseLayoutItem), design As Size, content As Rectangle)
            Dim mx As New AxisMap(items, True, design.Width, content.Width)
            Dim my As New AxisMap(items, False, design.Height, content.Height)
            For Each i In items
                If i.IsHidden Then
                    i.Hide()
                    Continue For
                End If
                Dim x0 = mx.Map(i.Location.X), x1 = mx.Map(i.Location.X + i.Size.Width)
                Dim y0 = my.Map(i.Location.Y), y1 = my.Map(i.Location.Y + i.Size.Height)
                i.Place(New Rectangle(content.X + x0, content.Y + y0, x1 - x0, y1 - y0))
            Next
        End Sub

        Friend Shared Function Extent(items As IEnumerable(Of BaseLayoutItem)) As Size
            Dim w = 0, h = 0
            For Each i In items
                w = Math.Max(w, i.Location.X + i.Size.Width)
                h = Math.Max(h, i.Location.Y + i.Size.Height)
            Next
            Return New Size(w, h)
        End Function
    End Class

    ''' <summary>
    ''' Maps designed coordinates along one axis to real ones. The axis is cut at every item edge;
    ''' a piece that only hidden items (and blank space) cover closes up, a piece whose shown items
    ''' can all grow takes a share of the extra length, the rest keep their designed length.
    ''' </summary>
    Friend Class AxisMap
        Private ReadOnly _edges As New List(Of Integer)
        Private ReadOnly _pos As New List(Of Integer)

        Public Sub New(items As IList(Of BaseLayoutItem), horizontal As Boolean, design As Integer, actual As Integer)
            Dim spans = items.Select(Function(i) New With {.It = i,
                .A = If(horizontal, i.Location.X, i.Location.Y),
                .B = If(horizontal, i.Location.X + i.Size.Width, i.Location.Y + i.Size.Height)}).ToList()
            Dim cuts As New SortedSet(Of Integer) From {0, design}
            For Each s In spans
                cuts.Add(s.A)
                cuts.Add(s.B)
            Next
            _edges.AddRange(cuts)
            Dim n = _edges.Count - 1
            Dim len(n - 1) As Double
            Dim grow(n - 1), firm(n - 1) As Boolean
            Dim kept = 0.0, growing = 0.0
            For k = 0 To n - 1
                Dim a = _edges(k), b = _edges(k + 1)
                Dim over = spans.Where(Function(s) s.A <= a AndAlso s.B >= b).Select(Function(s) s.It).ToList()
                Dim shown = over.Where(Function(i) Not i.IsHidden).ToList()
                If over.Count > shown.Count AndAlso shown.All(Function(i) TypeOf i Is EmptySpaceItem) Then Continue For
                len(k) = b - a
                grow(k) = shown.Count > 0 AndAlso Not shown.Any(Function(i) i.IsFixed(horizontal))
                firm(k) = shown.Any(Function(i) i.KeepsMin(horizontal))
                If grow(k) Then growing += len(k) Else kept += len(k)
            Next
            Dim factor = 1.0
            For pass = 0 To 1
                factor = If(growing > 0, Math.Max(0.5, (actual - kept) / growing), 1.0)
                If factor >= 1 Then Exit For
                ' Shrinking: a piece with an item held at its MinSize keeps its length.
                For k = 0 To n - 1
                    If grow(k) AndAlso firm(k) Then grow(k) = False : growing -= len(k) : kept += len(k)
                Next
            Next
            Dim p = 0.0
            _pos.Add(0)
            For k = 0 To n - 1
                p += If(grow(k), len(k) * factor, len(k))
                _pos.Add(CInt(Math.Round(p)))
            Next
        End Sub

        Public Function Map(v As Integer) As Integer
            Dim k = _edges.BinarySearch(v)
            Return If(k >= 0, _pos(k), 0)
        End Function
    End Class

    Public Class LayoutControlGroup
        Inherits LayoutGroup

        Private _frame As GroupFrame

        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property HeaderButtonsLocation As GroupElementLocation
        Public ReadOnly Property CustomHeaderButtons As New List(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton)()
        Public Event CustomButtonClick As DevExpress.XtraBars.Docking2010.BaseButtonEventHandler

        Friend Sub RaiseCustomButtonClick(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            RaiseEvent CustomButtonClick(Me, New DevExpress.XtraBars.Docking2010.BaseButtonEventArgs(button))
        End Sub

        Friend ReadOnly Property IsPage As Boolean
            Get
                Return TypeOf Parent Is TabbedControlGroup
            End Get
        End Property

        Private ReadOnly Property Framed As Boolean
            Get
                Return GroupBordersVisible AndAlso Not IsPage AndAlso Parent IsNot Nothing
            End Get
        End Property

        ''' <summary>The room between the group's edge and its items.</summary>
        Friend Function Insets() As DevExpress.XtraLayout.Utils.Padding
            If IsPage Then Return If(HasPadding, Padding, New DevExpress.XtraLayout.Utils.Padding(0))
            Dim p = Padding
            If Framed Then Return New DevExpress.XtraLayout.Utils.Padding(p.Left + 3, p.Right + 3, p.Top + 3 + If(TextVisible, 21, 0), p.Bottom + 3)
            If Parent Is Nothing Then Return If(HasPadding, p, New DevExpress.XtraLayout.Utils.Padding(10))
            Return If(EnableIndentsWithoutBorders = DefaultBoolean.True, p, New DevExpress.XtraLayout.Utils.Padding(0))
        End Function

        Friend Overrides Sub Build(host As Control)
            MyBase.Build(host)
            If Framed Then
                _frame = New GroupFrame(Me)
                host.Controls.Add(_frame)
                _frame.SendToBack()
            End If
        End Sub

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            If _frame IsNot Nothing Then
                _frame.Bounds = r
                _frame.Visible = True
                _frame.Invalidate()
            End If
            Dim ins = Insets()
            Dim content As New Rectangle(r.X + ins.Left, r.Y + ins.Top, Math.Max(0, r.Width - ins.Left - ins.Right), Math.Max(0, r.Height - ins.Top - ins.Bottom))
            Dim design = If(IsPage, Size, New Size(Size.Width - ins.Left - ins.Right, Size.Height - ins.Top - ins.Bottom))
            Dim ext = Extent(Items)
            design = New Size(Math.Max(design.Width, ext.Width), Math.Max(design.Height, ext.Height))
            Arrange(Items, design, content)
        End Sub

        Friend Overrides Sub Hide()
            MyBase.Hide()
            If _frame IsNot Nothing Then _frame.Visible = False
        End Sub
    End Class

    ''' <summary>The border and caption strip of a bordered group, with its header buttons.</summary>
    Friend Class GroupFrame
        Inherits Control

        Private ReadOnly _group As LayoutControlGroup

        Public Sub New(group As LayoutControlGroup)
            _group = group
            DoubleBuffered = True
            For Each b In group.CustomHeaderButtons
                Dim gb = TryCast(b, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton)
                If gb Is Nothing OrElse Not gb.Visible Then Continue For
                ' Only visible GroupBoxButton entries become plain buttons here, showing the
                ' caption alone. This stub ignores ImageOptions and ToolTip and never toggles
                ' Checked for a check-style button, while DevExpress shows the image, the tip and
                ' the checked state.
                Dim btn As New Button() With {.Text = gb.Caption, .AutoSize = True, .Enabled = gb.Enabled, .Height = 19, .FlatStyle = FlatStyle.Flat}
                AddHandler btn.Click, Sub() _group.RaiseCustomButtonClick(gb)
                Controls.Add(btn)
            Next
        End Sub

        Private ReadOnly Property CaptionFont As Font
            Get
                Return If(_group.AppearanceGroup.HasFont, _group.AppearanceGroup.Font, Font)
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' In this stub every location other than AfterText, BeforeText included, stacks the
            ' buttons leftward from the frame's right edge. In DevExpress, BeforeText puts them
            ' ahead of the caption text.
            Dim x = If(_group.HeaderButtonsLocation = GroupElementLocation.AfterText,
                       TextRenderer.MeasureText(_group.Text, CaptionFont).Width + 12, Width)
            For Each c As Control In Controls
                If _group.HeaderButtonsLocation <> GroupElementLocation.AfterText Then x -= c.Width + 2
                c.Location = New Point(x, 1)
                If _group.HeaderButtonsLocation = GroupElementLocation.AfterText Then x += c.Width + 2
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            If _group.TextVisible Then
                Dim head As New Rectangle(1, 1, Width - 2, 20)
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, head)
                TextRenderer.DrawText(e.Graphics, _group.Text, CaptionFont, New Rectangle(6, 1, Width - 8, 20), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
        End Sub
    End Class

    Public Class TabbedGroupPageCollection
        Inherits Collection(Of LayoutControlGroup)

        Private ReadOnly _group As TabbedControlGroup

        Friend Sub New(group As TabbedControlGroup)
            _group = group
        End Sub

        Public Sub AddRange(pages As BaseLayoutItem())
            For Each p In pages
                Add(CType(p, LayoutControlGroup))
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As LayoutControlGroup)
            MyBase.InsertItem(index, item)
            item.Parent = _group
        End Sub
    End Class

    Public Class LayoutTabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As LayoutControlGroup, page As LayoutControlGroup)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As LayoutControlGroup
        Public ReadOnly Property PrevPage As LayoutControlGroup
    End Class

    Public Delegate Sub LayoutTabPageChangedEventHandler(sender As Object, e As LayoutTabPageChangedEventArgs)

    ''' <summary>Groups shown as the pages of a tab control.</summary>
    Public Class TabbedControlGroup
        Inherits LayoutGroup

        Private _selected As LayoutControlGroup
        Private _tabs As TabControl
        Private ReadOnly _pages As New Dictionary(Of LayoutControlGroup, TabPage)
        Private _syncing As Boolean

        Public Sub New()
            TabPages = New TabbedGroupPageCollection(Me)
        End Sub

        Public ReadOnly Property TabPages As TabbedGroupPageCollection
        Public Event SelectedPageChanged As LayoutTabPageChangedEventHandler

        Protected Overrides ReadOnly Property DefaultPadding As Integer
            Get
                Return 0
            End Get
        End Property

        Friend Overrides ReadOnly Property Children As IEnumerable(Of BaseLayoutItem)
            Get
                Return TabPages
            End Get
        End Property

        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Return _selected
            End Get
            Set(value As LayoutControlGroup)
                Dim prev = _selected
                _selected = value
                If _tabs Is Nothing OrElse prev Is value Then Return
                Changed()
                RaiseEvent SelectedPageChanged(Me, New LayoutTabPageChangedEventArgs(prev, value))
            End Set
        End Property

        Friend Overrides Sub Build(host As Control)
            _host = host
            _tabs = New TabControl()
            host.Controls.Add(_tabs)
            _tabs.BringToFront()
            For Each g In TabPages
                Dim tp As New TabPage(g.Text) With {.UseVisualStyleBackColor = True}
                _pages(g) = tp
                g.Build(tp)
            Next
            AddHandler _tabs.SelectedIndexChanged, AddressOf TabsSelectedIndexChanged
        End Sub

        Private Sub TabsSelectedIndexChanged(sender As Object, e As EventArgs)
            If _syncing OrElse _tabs.SelectedTab Is Nothing Then Return
            Dim page = _pages.First(Function(kv) kv.Value Is _tabs.SelectedTab).Key
            SelectedTabPage = page
        End Sub

        Friend Overrides Sub Place(r As Rectangle)
            MyBase.Place(r)
            Dim p = Padding
            _tabs.Bounds = New Rectangle(r.X + p.Left, r.Y + p.Top, Math.Max(0, r.Width - p.Left - p.Right), Math.Max(0, r.Height - p.Top - p.Bottom))
            _tabs.Visible = True
            _syncing = True
            Try
                ' Only the shown pages stand in the tab control, in their order.
                Dim shown = TabPages.Where(Function(g) Not g.IsHidden).Select(Function(g) _pages(g)).ToList()
                For Each tp In _tabs.TabPages.Cast(Of TabPage)().Where(Function(t) Not shown.Contains(t)).ToList()
                    _tabs.TabPages.Remove(tp)
                Next
                For k = 0 To shown.Count - 1
                    If k >= _tabs.TabPages.Count OrElse _tabs.TabPages(k) IsNot shown(k) Then
                        If _tabs.TabPages.Contains(shown(k)) Then _tabs.TabPages.Remove(shown(k))
                        _tabs.TabPages.Insert(k, shown(k))
                    End If
                Next
                If _selected Is Nothing OrElse _selected.IsHidden Then
                    _selected = TabPages.FirstOrDefault(Function(g) Not g.IsHidden)
                End If
                If _selected IsNot Nothing AndAlso _tabs.SelectedTab IsNot _pages(_selected) Then _tabs.SelectedTab = _pages(_selected)
            Finally
                _syncing = False
            End Try
            Dim client = _tabs.DisplayRectangle
            For Each g In TabPages
                _pages(g).Text = g.Text
                If g.IsHidden Then
                    g.Hide()
                    Continue For
                End If
                g.Place(New Rectangle(Point.Empty, client.Size))
            Next
        End Sub

        Friend Overrides Sub Hide()
            MyBase.Hide()
            If _tabs IsNot Nothing Then _tabs.Visible = False
        End Sub
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
    End Class

    ''' <summary>The layout control: hosts the items' controls and lays them out from its Root group.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private _root As LayoutControlGroup
        Private _initCount As Integer
        Private _built As Boolean
        Private _busy As Boolean

        Public Sub New()
            AutoScroll = True
            HiddenItems = New LayoutItemCollection(Nothing)
        End Sub

        Public ReadOnly Property HiddenItems As LayoutItemCollection
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm()
        ''' <summary>
        ''' This stub stores AllowCustomization but offers no customization menu or form. In
        ''' DevExpress, true lets the user right-click the control and rearrange its items at run
        ''' time.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                If _root IsNot Nothing Then _root._owner = Nothing
                _root = value
                If value IsNot Nothing Then value._owner = Me
                _built = False
                RequestLayout()
            End Set
        End Property

        Friend Sub RequestLayout()
            If _initCount = 0 AndAlso _root IsNot Nothing Then PerformLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            RequestLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _initCount > 0 OrElse _root Is Nothing OrElse _busy Then Return
            _busy = True
            SuspendLayout()
            Try
                If Not _built Then
                    _root.Build(Me)
                    _built = True
                End If
                For Each i In HiddenItems
                    i._owner = Me
                    If i._host Is Nothing Then i.Build(Me)
                    i.Hide()
                Next
                Dim area = DisplayRectangle
                _root.Place(New Rectangle(area.Location, ClientSize))
                ' Content that does not fit scrolls.
                Dim need As Size = Size.Empty
                For Each c As Control In Controls
                    If c.Visible Then need = New Size(Math.Max(need.Width, c.Right - area.X), Math.Max(need.Height, c.Bottom - area.Y))
                Next
                AutoScrollMinSize = If(need.Width > ClientSize.Width OrElse need.Height > ClientSize.Height, need, Size.Empty)
            Finally
                ResumeLayout(False)
                _busy = False
            End Try
        End Sub
    End Class

End Namespace
