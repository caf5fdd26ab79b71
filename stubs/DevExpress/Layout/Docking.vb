' Stand-in for the DevExpress WinForms suite (not available here): dock panels on docked WinForms
' panels with a caption strip, the dock manager that saves their layout in the stand-in's own XML,
' and the widget view of the document manager (tiles in stack groups, filled through QueryControl).
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    ''' <summary>
    ''' None of these options is read anywhere in this stub: panels accept every side, never float
    ''' on double-click and draw no close button, whereas DevExpress dock panels honour these
    ''' settings.
    ''' </summary>
    Public Class DockPanelOptions
        Public Property AllowDockBottom As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockLeft As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property AllowFloating As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
        Public Property ShowCloseButton As Boolean = True
    End Class

    ''' <summary>The client area of a dock panel: fills the panel below its caption.</summary>
    Public Class ControlContainer
        Inherits Panel

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If TypeOf Parent Is DockPanel Then Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>
    ''' A panel docked to a side of its form, with its Text in a caption strip. A panel that holds
    ''' other dock panels shows no caption and splits its room between them.
    ''' </summary>
    Public Class DockPanel
        Inherits Panel

        Private Const CaptionHeight As Integer = 20
        Private _dock As DockingStyle = DockingStyle.Float
        Friend _weight As Integer
        Private _captionFont As Font

        Public Sub New()
            AddHandler Appearance.Changed, Sub() If Appearance.BackColor <> Color.Empty Then BackColor = Appearance.BackColor
            Padding = New Padding(0, CaptionHeight, 0, 0)
        End Sub

        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public ReadOnly Property Options As New DockPanelOptions()
        Public ReadOnly Property Appearance As New AppearanceObject()

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                ApplyDock()
            End Set
        End Property

        Private ReadOnly Property Panels As List(Of DockPanel)
            Get
                Return Controls.OfType(Of DockPanel)().ToList()
            End Get
        End Property

        Private Sub ApplyDock()
            If TypeOf Parent Is DockPanel Then
                MyBase.Dock = DockStyle.None
                Parent.PerformLayout()
                Return
            End If
            ' Float maps to DockStyle.None here, so the panel just stays at its bounds inside its
            ' parent; DevExpress instead shows a floating panel in a window of its own.
            Dim styles = {DockStyle.None, DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right, DockStyle.Fill}
            MyBase.Dock = styles(_dock)
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            ApplyDock()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Padding = New Padding(0, If(Panels.Count > 0, 0, CaptionHeight), 0, 0)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>Child panels share the room in the proportion of their designed sizes.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim kids = Panels.Where(Function(p) p.Visible).ToList()
            If kids.Count = 0 Then Return
            Dim across = _dock = DockingStyle.Top OrElse _dock = DockingStyle.Bottom
            For Each k In kids
                If k._weight = 0 Then k._weight = Math.Max(1, If(across, k.Width, k.Height))
            Next
            Dim total = kids.Sum(Function(k) k._weight)
            Dim room = If(across, ClientSize.Width, ClientSize.Height)
            Dim pos = 0
            For n = 0 To kids.Count - 1
                Dim len = If(n = kids.Count - 1, room - pos, CInt(room * kids(n)._weight / total))
                kids(n).Bounds = If(across, New Rectangle(pos, 0, len, ClientSize.Height), New Rectangle(0, pos, ClientSize.Width, len))
                pos += len
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Panels.Count > 0 Then Return
            ' The caption strip holds only the text, without the close and other caption buttons a
            ' DevExpress dock panel shows.
            Dim head As New Rectangle(0, 0, Width, CaptionHeight)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, head)
            If _captionFont Is Nothing Then _captionFont = New Font(Font, FontStyle.Bold)
            TextRenderer.DrawText(e.Graphics, Text, _captionFont, New Rectangle(4, 0, Width - 8, CaptionHeight), SystemColors.ActiveCaptionText,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _captionFont?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Friend Function AllPanels() As IEnumerable(Of DockPanel)
            Return {Me}.Concat(Panels.SelectMany(Function(p) p.AllPanels()))
        End Function
    End Class

    ''' <summary>Keeps a form's dock panels and saves or restores where they stand.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property Form As ContainerControl
        ''' <summary>
        ''' Controller and MenuManager are only stored; nothing in this stub reads them.
        ''' </summary>
        Public Property Controller As Object
        Public Property MenuManager As Object
        Public Property LayoutVersion As String = ""
        Public ReadOnly Property RootPanels As New List(Of DockPanel)()
        ''' <summary>
        ''' This list is never read here, so the named controls get no z-order treatment; DevExpress
        ''' keeps these controls above the dock panels.
        ''' </summary>
        Public ReadOnly Property TopZIndexControls As New List(Of String)()

        Private Function AllPanels() As IEnumerable(Of DockPanel)
            Return RootPanels.SelectMany(Function(p) p.AllPanels())
        End Function

        ''' <summary>Writes each panel's id, name, side, size and visibility as XML.</summary>
        Public Sub SaveLayoutToStream(stream As IO.Stream)
            Dim doc As New XElement("DockLayout", New XAttribute("Version", LayoutVersion),
                AllPanels().Select(Function(p) New XElement("Panel", New XAttribute("ID", p.ID), New XAttribute("Name", p.Name),
                    New XAttribute("Dock", p.Dock), New XAttribute("Width", p.Width), New XAttribute("Height", p.Height), New XAttribute("Visible", p.Visible))))
            doc.Save(stream)
        End Sub

        ''' <summary>Puts the panels back as saved; a layout it can't read is left alone.</summary>
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
            Dim doc As XElement
            Try
                doc = XElement.Load(stream)
            Catch ex As Xml.XmlException
                Return
            End Try
            If doc.Name <> "DockLayout" Then Return
            LayoutVersion = CStr(doc.Attribute("Version"))
            For Each el In doc.Elements("Panel")
                Dim id As Guid, dock As DockingStyle, w, h As Integer, shown As Boolean
                If Not (Guid.TryParse(CStr(el.Attribute("ID")), id) AndAlso [Enum].TryParse(CStr(el.Attribute("Dock")), dock) AndAlso
                        Integer.TryParse(CStr(el.Attribute("Width")), w) AndAlso Integer.TryParse(CStr(el.Attribute("Height")), h) AndAlso
                        Boolean.TryParse(CStr(el.Attribute("Visible")), shown)) Then Continue For
                Dim p = AllPanels().FirstOrDefault(Function(x) x.ID = id)
                If p Is Nothing Then Continue For
                p.Dock = dock
                p.Size = New Size(w, h)
                p.Visible = shown
            Next
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, so the order of designer property settings
        ''' has no effect on it.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010

    Public Enum ButtonStyle
        PushButton
        CheckButton
    End Enum

    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public Sub New(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
    End Class

    Public Delegate Sub BaseButtonEventHandler(sender As Object, e As BaseButtonEventArgs)

    ''' <summary>Shows its View in its container control once the designer has set them.</summary>
    Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize

        Private _initCount As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property ContainerControl As ContainerControl
        Public Property View As Views.BaseView
        Public ReadOnly Property ViewCollection As New List(Of Views.BaseView)()
        ''' <summary>
        ''' Stored but ignored here: no taskbar thumbnails are ever produced.
        ''' </summary>
        Public Property ShowThumbnailsInTaskBar As DefaultBoolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            If _initCount = 0 AndAlso View IsNot Nothing AndAlso ContainerControl IsNot Nothing Then View.Attach(ContainerControl)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views

    Public Class QueryControlEventArgs
        Inherits EventArgs
        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub
        Public ReadOnly Property Document As BaseDocument
        Public Property Control As Control
    End Class

    Public Delegate Sub QueryControlEventHandler(sender As Object, e As QueryControlEventArgs)

    Public Class BaseDocument
        Inherits Component
        Implements ISupportInitialize

        Private _control As Control

        Public Property Caption As String = ""
        Public Property ControlName As String = ""
        Public Property Tag As Object

        ''' <summary>The control the view's QueryControl handler gave this document.</summary>
        Public Property Control As Control
            Get
                Return _control
            End Get
            Friend Set(value As Control)
                _control = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Event QueryControl As QueryControlEventHandler

        ''' <summary>Asks the QueryControl handler for the document's control.</summary>
        Protected Function RequestControl(doc As BaseDocument) As Control
            Dim e As New QueryControlEventArgs(doc)
            RaiseEvent QueryControl(Me, e)
            doc.Control = e.Control
            Return e.Control
        End Function

        Friend MustOverride Sub Attach(container As Control)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Widget

    Public Class WidgetDocumentProperties
        Public Property AllowClose As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDock As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFloat As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMaximize As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowResize As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class WidgetViewDocumentProperties
        Public Property AllowClose As Boolean = True
        Public Property AllowMaximize As Boolean = True
    End Class

    Public Class WidgetRootContainer
        Public Property Orientation As Orientation = Orientation.Horizontal
    End Class

    ''' <summary>A tile of the widget view; Width and Height weigh its share of its stack group.</summary>
    Public Class Document
        Inherits BaseDocument

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property Width As Integer = 200
        Public Property Height As Integer = 200
        Public ReadOnly Property Properties As New WidgetDocumentProperties()
    End Class

    Public Class StackGroup
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Items As New List(Of Document)()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Tiles in stack groups. With a vertical root container the groups stand side by side and
    ''' their documents one under another; each tile shows its caption over the control that
    ''' QueryControl gives it when the view is first shown.
    ''' </summary>
    Public Class WidgetView
        Inherits BaseView

        Private _host As Panel
        Private ReadOnly _tiles As New Dictionary(Of Document, Panel)
        Private _updating As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public ReadOnly Property AppearanceActiveDocumentCaption As New AppearanceObject()
        Public ReadOnly Property AppearanceDocumentCaption As New AppearanceObject()
        ''' <summary>
        ''' Neither these settings nor the per-document WidgetDocumentProperties are read here, so
        ''' tiles get no close or maximize buttons and can't be dragged, unlike the DevExpress
        ''' widget view.
        ''' </summary>
        Public ReadOnly Property DocumentProperties As New WidgetViewDocumentProperties()
        Public ReadOnly Property Documents As New List(Of BaseDocument)()
        ''' <summary>
        ''' Only the root container's Orientation is used, and only by Arrange.
        ''' </summary>
        Public ReadOnly Property RootContainer As New WidgetRootContainer()
        Public ReadOnly Property StackGroups As New List(Of StackGroup)()

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            If _updating > 0 Then _updating -= 1
            If _updating = 0 Then Arrange()
        End Sub

        Friend Overrides Sub Attach(container As Control)
            If _host IsNot Nothing Then Return
            _host = New Panel() With {.Dock = DockStyle.Fill}
            container.Controls.Add(_host)
            AddHandler _host.HandleCreated, Sub() Populate()
            AddHandler _host.Resize, Sub() Arrange()
        End Sub

        Private Sub Populate()
            If _tiles.Count > 0 Then Return
            ' AppearanceActiveDocumentCaption is never read, so the active tile's caption looks
            ' the same as every other caption.
            Dim ap = If(AppearanceDocumentCaption.HasFont, AppearanceDocumentCaption, Appearance)
            For Each doc In StackGroups.SelectMany(Function(g) g.Items)
                Dim tile As New Panel() With {.BorderStyle = BorderStyle.FixedSingle}
                Dim cap As New Label() With {.Text = doc.Caption, .Dock = DockStyle.Top, .Height = 22, .Visible = doc.Caption <> "",
                    .TextAlign = If(ap.TextOptions.HAlignment = HorzAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft)}
                If ap.HasFont Then cap.Font = ap.Font
                tile.Controls.Add(cap)
                Dim c = RequestControl(doc)
                If c IsNot Nothing Then
                    c.Dock = DockStyle.Fill
                    tile.Controls.Add(c)
                    c.BringToFront()
                End If
                _tiles(doc) = tile
                _host.Controls.Add(tile)
            Next
            Arrange()
        End Sub

        Private Sub Arrange()
            If _host Is Nothing OrElse _updating > 0 OrElse StackGroups.Count = 0 Then Return
            Dim side = RootContainer.Orientation = Orientation.Vertical
            Dim area = _host.ClientRectangle
            ' Integer division gives each group an equal share, so any remainder of the host's
            ' size stays empty instead of being spread over the groups.
            Dim share = If(side, area.Width, area.Height) \ StackGroups.Count
            For g = 0 To StackGroups.Count - 1
                Dim docs = StackGroups(g).Items.Where(Function(d) _tiles.ContainsKey(d)).ToList()
                Dim total = Math.Max(1, docs.Sum(Function(d) If(side, d.Height, d.Width)))
                Dim room = If(side, area.Height, area.Width)
                Dim pos = 0
                For Each d In docs
                    Dim len = CInt(room * If(side, d.Height, d.Width) / total)
                    Dim r = If(side, New Rectangle(g * share, pos, share, len), New Rectangle(pos, g * share, len, share))
                    r.Inflate(-3, -3)
                    _tiles(d).Bounds = r
                    pos += len
                Next
            Next
        End Sub
    End Class

End Namespace
