' Stand-in for the DevExpress WinForms suite (not available here): the bar items (buttons, check
' items, sub-menus, static and edit items), their links into bars, menus and ribbon groups, and
' the click arguments. Each link is shown as a WinForms ToolStripItem that follows the item's
' Caption, Enabled, Visibility, Checked and images, and raises ItemClick when the user clicks it.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    ''' <summary>
    ''' Only Always and Never exist in this stub; DevExpress also has OnlyInCustomizing and
    ''' OnlyInRuntime. Here any value other than Never keeps a link's view available.
    ''' </summary>
    Public Enum BarItemVisibility
        Always
        Never
    End Enum

    ''' <summary>
    ''' This stub has no Left member, unlike DevExpress; any value other than Right puts the view on
    ''' the strip's left side.
    ''' </summary>
    Public Enum BarItemLinkAlignment
        [Default]
        Right
    End Enum

    ''' <summary>
    ''' This stub lacks CheckDropDown, and Check changes nothing here: there is no Down state and a
    ''' click does not toggle the button. In DevExpress, a Check-style button stays pressed until it
    ''' is clicked again.
    ''' </summary>
    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
    End Enum

    ''' <summary>
    ''' DevExpress also has a Caption style; this stub does not.
    ''' </summary>
    Public Enum BarItemPaintStyle
        Standard
        CaptionInMenu
        CaptionGlyph
    End Enum

    ''' <summary>
    ''' DevExpress defines many more link settings as combinable flags, such as caption, glyph and
    ''' width. In this stub only PaintStyle is read, by LinkPersistInfoCollection.
    ''' </summary>
    Public Enum BarLinkUserDefines
        None
        PaintStyle
    End Enum

    Public Enum MenuDrawMode
        [Default]
        LargeImagesTextDescription
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>Where a link is shown: in a drop-down menu or on a strip, with large images
    ''' (ribbon groups) or small ones, and the image lists its image indexes refer to.</summary>
    Friend Class BarViewHost
        Public InMenu As Boolean
        Public Large As Boolean
        Public Images As Object
        Public LargeImages As Object

        Public Function AsMenu() As BarViewHost
            Return New BarViewHost With {.InMenu = True, .Images = Images, .LargeImages = LargeImages}
        End Function

        ''' <summary>The image at an index of an ImageList or an ImageCollection.</summary>
        Public Shared Function ImageAt(images As Object, index As Integer) As Image
            If index < 0 Then Return Nothing
            If TypeOf images Is ImageList AndAlso index < CType(images, ImageList).Images.Count Then Return CType(images, ImageList).Images(index)
            Dim collection = TryCast(images, DevExpress.Utils.ImageCollection)
            If collection IsNot Nothing AndAlso index < collection.Images.Count Then Return collection.Images(index)
            Return Nothing
        End Function

        Private Shared ReadOnly Blank As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Bitmap, Object)

        ''' <summary>The image, or Nothing when it shows nothing (a blank placeholder: every pixel transparent).</summary>
        Public Shared Function Shown(img As Image) As Image
            Dim bmp = TryCast(img, Bitmap)
            If bmp Is Nothing Then Return img
            Dim isBlank = CBool(Blank.GetValue(bmp, Function(b) Enumerable.Range(0, b.Width * b.Height).All(Function(i) b.GetPixel(i Mod b.Width, i \ b.Width).A = 0)))
            Return If(isBlank, Nothing, img)
        End Function

        ''' <summary>Puts one ToolStripItem per link into a strip's or menu's items, replacing
        ''' (and disposing) the ones shown before.</summary>
        Public Sub Fill(target As ToolStripItemCollection, links As BarItemLinkCollection)
            For Each old In target.Cast(Of ToolStripItem)().ToList()
                old.Dispose()
            Next
            target.Clear()
            For Each link In links
                If link.Item Is Nothing Then Continue For
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(link.Item.CreateView(link, Me))
            Next
        End Sub
    End Class

    Friend Class LinkView
        Public Link As BarItemLink
        Public Host As BarViewHost
    End Class

    Public Class BarItemImageOptions
        Private ReadOnly _owner As BarItem
        Private _image, _largeImage As Image
        Private _imageIndex As Integer = -1, _largeImageIndex As Integer = -1
        Friend Sub New(owner As BarItem)
            _owner = owner
        End Sub
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : _owner.OnChanged()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return _largeImage
            End Get
            Set(value As Image)
                _largeImage = value : _owner.OnChanged()
            End Set
        End Property
        Public Property ImageIndex As Integer
            Get
                Return _imageIndex
            End Get
            Set(value As Integer)
                _imageIndex = value : _owner.OnChanged()
            End Set
        End Property
        Public Property LargeImageIndex As Integer
            Get
                Return _largeImageIndex
            End Get
            Set(value As Integer)
                _largeImageIndex = value : _owner.OnChanged()
            End Set
        End Property
        ''' <summary>
        ''' Kept but never drawn in this stub: a view shows only Image, LargeImage or an indexed
        ''' image, whereas DevExpress renders the SVG image.
        ''' </summary>
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    ''' <summary>A command of a bar, menu or ribbon. It may be linked in several places; each
    ''' link shows a ToolStripItem that follows the item's state.</summary>
    Public Class BarItem
        Inherits Component

        Private ReadOnly _views As New List(Of ToolStripItem)
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _alignment As BarItemLinkAlignment
        Private _paintStyle As BarItemPaintStyle
        Private _superTip As DevExpress.Utils.SuperToolTip

        Public Sub New()
            ImageOptions = New BarItemImageOptions(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public Property Manager As BarManager
        Public ReadOnly Property ImageOptions As BarItemImageOptions

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : OnChanged()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : OnChanged()
            End Set
        End Property

        Public Property Alignment As BarItemLinkAlignment
            Get
                Return _alignment
            End Get
            Set(value As BarItemLinkAlignment)
                _alignment = value : OnChanged()
            End Set
        End Property

        Public Property PaintStyle As BarItemPaintStyle
            Get
                Return _paintStyle
            End Get
            Set(value As BarItemPaintStyle)
                _paintStyle = value : OnChanged()
            End Set
        End Property

        Public Property SuperTip As DevExpress.Utils.SuperToolTip
            Get
                Return _superTip
            End Get
            Set(value As DevExpress.Utils.SuperToolTip)
                _superTip = value : OnChanged()
            End Set
        End Property

        ''' <summary>Raises ItemClick as if the user had clicked the item's first shown link.</summary>
        Public Sub PerformClick()
            Dim v = _views.FirstOrDefault()
            OnClick(If(v Is Nothing, Nothing, CType(v.Tag, LinkView).Link))
        End Sub

        Friend Overridable Sub OnClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        Friend Overridable Function CreateLink() As BarItemLink
            Return New BarItemLink(Me)
        End Function

        Friend Function CreateView(link As BarItemLink, host As BarViewHost) As ToolStripItem
            Dim v = CreateViewCore(link, host)
            v.Tag = New LinkView With {.Link = link, .Host = host}
            link.View = v
            _views.Add(v)
            AddHandler v.Disposed, Sub() _views.Remove(v)
            UpdateView(v)
            Return v
        End Function

        Friend Overridable Function CreateViewCore(link As BarItemLink, host As BarViewHost) As ToolStripItem
            Dim v As ToolStripItem = If(host.InMenu, New ToolStripMenuItem(), CType(New ToolStripButton(), ToolStripItem))
            AddHandler v.Click, Sub() OnClick(link)
            Return v
        End Function

        Friend ReadOnly Property Views As List(Of ToolStripItem)
            Get
                Return _views
            End Get
        End Property

        Friend Sub OnChanged()
            For Each v In _views.ToList()
                UpdateView(v)
            Next
        End Sub

        Friend Overridable Sub UpdateView(v As ToolStripItem)
            Dim lv = CType(v.Tag, LinkView)
            v.Name = Name
            v.Text = Caption
            v.Enabled = Enabled
            v.Available = Visibility <> BarItemVisibility.Never
            v.AccessibleName = AccessibleName
            v.AccessibleDescription = AccessibleDescription
            v.ToolTipText = If(SuperTip IsNot Nothing AndAlso SuperTip.Items.Count > 0, SuperTip.ToString(), Caption)
            v.Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            Dim img As Image = Nothing
            If lv.Host.Large Then img = BarViewHost.Shown(If(ImageOptions.LargeImage, BarViewHost.ImageAt(lv.Host.LargeImages, ImageOptions.LargeImageIndex)))
            Dim large = img IsNot Nothing
            If img Is Nothing Then img = BarViewHost.Shown(If(ImageOptions.Image, BarViewHost.ImageAt(lv.Host.Images, ImageOptions.ImageIndex)))
            v.Image = img
            v.ImageScaling = If(large, ToolStripItemImageScaling.None, ToolStripItemImageScaling.SizeToFit)
            v.TextImageRelation = If(large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            Dim style = If(lv.Link.UserPaintStyle, PaintStyle)
            If img Is Nothing Then
                v.DisplayStyle = ToolStripItemDisplayStyle.Text
            ElseIf lv.Host.InMenu OrElse lv.Host.Large OrElse style = BarItemPaintStyle.CaptionGlyph Then
                v.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Else
                v.DisplayStyle = ToolStripItemDisplayStyle.Image
            End If
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Private _buttonStyle As BarButtonStyle

        ''' <summary>
        ''' Stored but never read in this stub, so clicking the button part always raises ItemClick.
        ''' In DevExpress, a true value makes that click open the DropDownControl instead.
        ''' </summary>
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As IPopupControl

        Public Property ButtonStyle As BarButtonStyle
            Get
                Return _buttonStyle
            End Get
            Set(value As BarButtonStyle)
                _buttonStyle = value : OnChanged()
            End Set
        End Property

        Friend Overrides Function CreateLink() As BarItemLink
            Return New BarButtonItemLink(Me)
        End Function

        ''' <summary>A drop-down button on a strip is a split button: its button part raises
        ''' ItemClick, its arrow opens the DropDownControl.</summary>
        Friend Overrides Function CreateViewCore(link As BarItemLink, host As BarViewHost) As ToolStripItem
            If host.InMenu OrElse ButtonStyle <> BarButtonStyle.DropDown OrElse DropDownControl Is Nothing Then Return MyBase.CreateViewCore(link, host)
            Dim v As New ToolStripSplitButton()
            AddHandler v.ButtonClick, Sub() OnClick(link)
            AddHandler v.DropDownOpening, Sub() CType(link, BarButtonItemLink).ShowPopup()
            Return v
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem

        ''' <summary>
        ''' This stub has no CheckedChanged event, unlike DevExpress. Code here can only watch
        ''' ItemClick, which a user click raises after the toggle; setting Checked directly raises
        ''' nothing.
        ''' </summary>
        Private _checked As Boolean

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value : OnChanged()
            End Set
        End Property

        Public Property BindableChecked As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        ''' <summary>A click toggles the check mark, then raises ItemClick.</summary>
        Friend Overrides Sub OnClick(link As BarItemLink)
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub

        Friend Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            If TypeOf v Is ToolStripButton Then CType(v, ToolStripButton).Checked = Checked
            If TypeOf v Is ToolStripMenuItem Then CType(v, ToolStripMenuItem).Checked = Checked
        End Sub
    End Class

    ''' <summary>Text (and an image) shown on a bar, such as a status bar pane.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        ''' <summary>
        ''' The label gets no Click handler, so a user's click on a static item raises no ItemClick
        ''' here, unlike DevExpress; PerformClick still raises it.
        ''' </summary>
        Friend Overrides Function CreateViewCore(link As BarItemLink, host As BarViewHost) As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>An item that holds links to other items (a sub-menu).</summary>
    Public Class BarCustomContainerItem
        Inherits BarItem

        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
            LinksPersistInfo = New LinkPersistInfoCollection(ItemLinks)
            AddHandler ItemLinks.Changed, AddressOf RefillViews
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinkPersistInfoCollection

        Friend Overrides Function CreateViewCore(link As BarItemLink, host As BarViewHost) As ToolStripItem
            Dim v As ToolStripDropDownItem = If(host.InMenu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton() With {.DropDown = New PopupMenu.PopupMenuStrip()}, ToolStripDropDownItem))
            AddHandler v.Click, Sub() OnClick(link)
            host.AsMenu().Fill(v.DropDownItems, ItemLinks)
            Return v
        End Function

        ''' <summary>The shown sub-menus follow links added or removed at run time.</summary>
        Private Sub RefillViews(sender As Object, e As EventArgs)
            For Each v In Views.OfType(Of ToolStripDropDownItem)().ToList()
                CType(v.Tag, LinkView).Host.AsMenu().Fill(v.DropDownItems, ItemLinks)
            Next
        End Sub
    End Class

    Public Class BarSubItem
        Inherits BarCustomContainerItem
    End Class

    Public Class BarButtonGroup
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>An editor on a bar: the editor its RepositoryItem (Edit) creates, EditWidth wide,
    ''' kept in step with EditValue.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private _editValue As Object

        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditWidth As Integer = 100
        Public Event EditValueChanged As EventHandler

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Object.Equals(_editValue, value) Then Return
                _editValue = value
                OnChanged()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateViewCore(link As BarItemLink, host As BarViewHost) As ToolStripItem
            Dim ed As DevExpress.XtraEditors.BaseEdit = If(Edit IsNot Nothing, Edit.CreateEditor(), New DevExpress.XtraEditors.BaseEdit())
            ed.Width = EditWidth
            ed.EditValue = EditValue
            AddHandler ed.EditValueChanged, Sub() EditValue = ed.EditValue
            Return New EditHost(ed) With {.AutoSize = False, .Width = EditWidth}
        End Function

        ''' <summary>Keeps the width the bar gives the editor (Mono's strips ask the editor for its own).</summary>
        Private Class EditHost
            Inherits ToolStripControlHost
            Public Sub New(ed As Control)
                MyBase.New(ed)
            End Sub
            Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
                Return Size
            End Function
        End Class

        ''' <summary>The caption is not shown: the hosted editor's text is its value.</summary>
        Friend Overrides Sub UpdateView(v As ToolStripItem)
            v.Enabled = Enabled
            v.Available = Visibility <> BarItemVisibility.Never
            v.ToolTipText = Caption
            v.Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            Dim ed = TryCast(CType(v, ToolStripControlHost).Control, DevExpress.XtraEditors.BaseEdit)
            If ed IsNot Nothing AndAlso Not Object.Equals(ed.EditValue, EditValue) Then ed.EditValue = EditValue
        End Sub
    End Class

    ''' <summary>One place where an item is shown.</summary>
    Public Class BarItemLink
        Friend Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Friend UserPaintStyle As BarItemPaintStyle?
        ''' <summary>The ToolStripItem that shows this link, once shown.</summary>
        Friend View As ToolStripItem
    End Class

    Public Class BarButtonItemLink
        Inherits BarItemLink
        Friend Sub New(item As BarButtonItem)
            MyBase.New(item)
        End Sub

        ''' <summary>Opens the button's DropDownControl under the link.</summary>
        Public Sub ShowPopup()
            Dim popup = CType(Item, BarButtonItem).DropDownControl
            If popup Is Nothing Then Return
            Dim pt = Cursor.Position
            If View IsNot Nothing AndAlso View.Owner IsNot Nothing AndAlso Not View.IsDisposed Then
                pt = View.Owner.PointToScreen(New Point(View.Bounds.Left, View.Bounds.Bottom))
            End If
            popup.IPopup.ShowPopup(pt)
        End Sub
    End Class

    ''' <summary>A list that tells when it changes.</summary>
    Public Class BarCollectionBase(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Public Event Changed As EventHandler

        Public Sub AddRange(items As IEnumerable(Of T))
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overridable Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : OnChanged()
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits BarCollectionBase(Of BarItemLink)

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim link = item.CreateLink()
            link.BeginGroup = beginGroup
            Add(link)
            Return link
        End Function
    End Class

    Public Class BarItemCollection
        Inherits BarCollectionBase(Of BarItem)
        Private ReadOnly _manager As BarManager
        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            If _manager IsNot Nothing Then item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A link as the designer writes it; added to the owner's ItemLinks at once.</summary>
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.New(item)
            Me.UserDefine = userDefine
            Me.PaintStyle = paintStyle
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, flag As Boolean, item As BarItem, beginGroup As Boolean)
            Me.New(item, beginGroup)
            Me.UserDefine = userDefine
        End Sub
        ''' <summary>The long form; values other than the item and its paint style are accepted
        ''' and not used.</summary>
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, flag1 As Boolean, flag2 As Boolean, flag3 As Boolean, width As Integer, other As Object, paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, paintStyle)
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    Public Class LinkPersistInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LinkPersistInfo)
        Private ReadOnly _links As BarItemLinkCollection
        Friend Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub
        Public Sub AddRange(infos As LinkPersistInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, info As LinkPersistInfo)
            MyBase.InsertItem(index, info)
            If info.Item Is Nothing Then Return
            Dim link = info.Item.CreateLink()
            link.BeginGroup = info.BeginGroup
            If info.UserDefine = BarLinkUserDefines.PaintStyle Then link.UserPaintStyle = info.PaintStyle
            _links.Add(link)
        End Sub
    End Class

End Namespace
