' Stand-in for the DevExpress WinForms suite (not available here): the ribbon. A RibbonControl
' is docked at the top of its form: a strip with the application menu button, the quick-access
' items and the page-header items, and under it a TabControl with one tab per RibbonPage, where
' each RibbonPageGroup is a captioned ToolStrip of its item links (large images over the text).
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default]
        Office2010
    End Enum

    ''' <summary>The form that carries a ribbon.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm

        Private _ribbon As RibbonControl

        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value IsNot Nothing Then value.Dock = DockStyle.Top
            End Set
        End Property
    End Class

    Public Class RibbonToolbar
        ''' <summary>
        ''' Never read by this stub, so the quick-access toolbar gets no customize button, unlike
        ''' DevExpress, where it shows one by default; ShowToolbarCustomizeItem is ignored in the
        ''' same way.
        ''' </summary>
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonPageCollection
        Inherits BarCollectionBase(Of RibbonPage)
    End Class

    Public Class RibbonPageGroupCollection
        Inherits BarCollectionBase(Of RibbonPageGroup)
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String = ""
        ''' <summary>
        ''' Nothing watches Text or Groups, so renaming a page or adding groups to it after the
        ''' ribbon is shown changes nothing on screen in this stub, whereas DevExpress updates the
        ''' page header and its groups.
        ''' </summary>
        Public Property Text As String = ""
        Public ReadOnly Property Groups As New RibbonPageGroupCollection()
    End Class

    ''' <summary>A captioned group of item links on a ribbon page.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Private _visible As Boolean = True
        Private _text As String = ""
        Friend Panel As Panel
        Friend Strip As ToolStrip
        Friend Caption As Label
        Friend Ribbon As RibbonControl

        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() Fill()
        End Sub

        Public Property Name As String = ""
        Public Property CaptionButtonVisible As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Caption IsNot Nothing Then Caption.Text = _text
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Panel IsNot Nothing Then Panel.Visible = value
            End Set
        End Property

        Friend Function CreatePanel(ribbon As RibbonControl) As Panel
            Me.Ribbon = ribbon
            Strip = New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .CanOverflow = False, .AutoSize = False}
            Caption = New Label() With {.Dock = DockStyle.Bottom, .Text = Text, .TextAlign = ContentAlignment.MiddleCenter, .Height = 16}
            Panel = New Panel() With {.Height = 86, .Margin = New Padding(0, 0, 4, 0), .Visible = Visible}
            Panel.Controls.Add(Strip)
            Panel.Controls.Add(Caption)
            Fill()
            Return Panel
        End Function

        Private Sub Fill()
            If Strip Is Nothing Then Return
            Dim host As New BarViewHost With {.Large = True, .Images = Ribbon.Images, .LargeImages = Ribbon.LargeImages}
            host.Fill(Strip.Items, ItemLinks)
            For Each v As ToolStripItem In Strip.Items
                AddHandler v.AvailableChanged, Sub() FitWidth()
            Next
            FitWidth()
        End Sub

        ''' <summary>The group is as wide as its shown items, or its caption.</summary>
        Private Sub FitWidth()
            Dim shown = Strip.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).Sum(Function(i) i.GetPreferredSize(Size.Empty).Width + i.Margin.Horizontal)
            Panel.Width = Math.Max(shown + Strip.Padding.Horizontal, TextRenderer.MeasureText(Text, Caption.Font).Width) + 8
        End Sub
    End Class

    ''' <summary>The ribbon, shown as a strip of quick-access items over one tab per page.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _top As New ToolStrip() With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _tabs As New TabControl() With {.Dock = DockStyle.Fill}
        Private _shown As Boolean

        Public Sub New()
            Dock = DockStyle.Top
            Height = 146
            Controls.Add(_tabs)
            Controls.Add(_top)
            Items = New BarItemCollection(Nothing)
            ExpandCollapseItem = New BarButtonItem()
            AddHandler Pages.Changed, Sub() If _shown Then ShowPages()
            AddHandler QuickToolbarItemLinks.Changed, Sub() If _shown Then ShowToolbar()
            AddHandler PageHeaderItemLinks.Changed, Sub() If _shown Then ShowToolbar()
        End Sub

        Public ReadOnly Property Items As BarItemCollection
        Public ReadOnly Property Pages As New RibbonPageCollection()
        Public ReadOnly Property QuickToolbarItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property Toolbar As New RibbonToolbar()
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public Property ApplicationButtonDropDownControl As PopupMenu
        Public Property ApplicationButtonText As String
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' Stored only, as are ShowExpandCollapseButton and ExpandCollapseItem: every style builds
        ''' the same tab layout and no minimize button is shown, unlike DevExpress, which changes
        ''' the ribbon's look by style and shows that button.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowToolbarCustomizeItem As Boolean = True

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ShowRibbon()
        End Sub

        Private Sub ShowRibbon()
            If _shown Then Return
            _shown = True
            ShowToolbar()
            ShowPages()
        End Sub

        Private Sub ShowToolbar()
            Dim host As New BarViewHost With {.Images = Images, .LargeImages = LargeImages}
            host.Fill(_top.Items, QuickToolbarItemLinks)
            If ShowApplicationButton <> DevExpress.Utils.DefaultBoolean.False AndAlso ApplicationButtonDropDownControl IsNot Nothing Then
                Dim appButton As New ToolStripButton(If(String.IsNullOrEmpty(ApplicationButtonText), "Menu", ApplicationButtonText))
                AddHandler appButton.Click, Sub() ApplicationButtonDropDownControl.ShowPopup(_top.PointToScreen(New Point(appButton.Bounds.Left, appButton.Bounds.Bottom)))
                _top.Items.Insert(0, appButton)
            End If
            For Each link In PageHeaderItemLinks
                Dim v = link.Item.CreateView(link, host)
                v.Alignment = ToolStripItemAlignment.Right
                _top.Items.Add(v)
            Next
        End Sub

        Private Sub ShowPages()
            For Each old In _tabs.TabPages.Cast(Of TabPage)().ToList()
                old.Dispose()
            Next
            _tabs.TabPages.Clear()
            For Each page In Pages
                Dim tab As New TabPage(page.Text) With {.Name = page.Name}
                Dim flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
                For Each group In page.Groups
                    flow.Controls.Add(group.CreatePanel(Me))
                Next
                tab.Controls.Add(flow)
                _tabs.TabPages.Add(tab)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowRibbon()
        End Sub
    End Class

    ''' <summary>The menu of the ribbon's application button.</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property AllowRibbonQATMenu As Boolean = True
        Public Property MenuDrawMode As MenuDrawMode
        Public ReadOnly Property MenuAppearance As New ApplicationMenuAppearance()
    End Class

    Public Class ApplicationMenuAppearance
        Public ReadOnly Property AppearanceMenu As New BarStateAppearances()
    End Class

End Namespace
