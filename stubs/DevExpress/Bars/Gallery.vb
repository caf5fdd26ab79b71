' Stand-in for the DevExpress WinForms suite (not available here): the image gallery. A
' GalleryControl draws its groups' items (no group captions) as images of Gallery.ImageSize,
' zoomed to fit, row by row, scrolls when they overflow, and tells which item lies under a point (CalcHitInfo).
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Ribbon

    Public Class GalleryItem
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only image, caption and tag are kept; hoverImage, description, both indices and hint are
        ''' dropped, while DevExpress's GalleryItem keeps them.
        ''' </summary>
        Public Sub New(image As Image, hoverImage As Image, caption As String, description As String, imageIndex As Integer, hoverImageIndex As Integer, tag As Object, hint As String)
            Me.Image = image
            Me.Caption = caption
            Me.Tag = tag
        End Sub

        Public Property Caption As String = ""
        Public Property Image As Image
        Public Property Tag As Object
        Friend Bounds As Rectangle
    End Class

    Public Class GalleryItemCollection
        Inherits BarCollectionBase(Of GalleryItem)
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public ReadOnly Property Items As New GalleryItemCollection()
    End Class

    Public Class GalleryItemGroupCollection
        Inherits BarCollectionBase(Of GalleryItemGroup)
    End Class

    ''' <summary>The groups of a gallery and how its items are shown.</summary>
    Public Class RibbonGallery
        Public ReadOnly Property Groups As New GalleryItemGroupCollection()
        Public Property ImageSize As New Size(32, 32)
        ''' <summary>
        ''' GalleryControl ignores ItemImageLayout, RowCount, ShowGroupCaption and AllowHoverImages;
        ''' rows fill the control's width and images always zoom to fit.
        ''' </summary>
        Public Property ItemImageLayout As Object
        Public Property RowCount As Integer
        Public Property ShowGroupCaption As Boolean = True
        Public Property AllowHoverImages As Boolean
    End Class

    Public Class GalleryControl
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private Const Gap As Integer = 4

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            AutoScroll = True
            AddHandler Gallery.Groups.Changed, Sub() Arrange()
        End Sub

        Public ReadOnly Property Gallery As New RibbonGallery()
        Public Property StyleController As Object

        ''' <summary>Lays the items out in rows that fit the width.</summary>
        Private Sub Arrange()
            Dim x = Gap, y = Gap
            Dim cell = Gallery.ImageSize
            For Each g In Gallery.Groups
                For Each item In g.Items
                    If x > Gap AndAlso x + cell.Width > ClientSize.Width Then x = Gap : y += cell.Height + Gap
                    item.Bounds = New Rectangle(x, y, cell.Width, cell.Height)
                    x += cell.Width + Gap
                Next
            Next
            AutoScrollMinSize = New Size(0, y + cell.Height + Gap)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Arrange()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is GalleryControlClient Then e.Control.Visible = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawItems(e.Graphics)
        End Sub

        Private Sub DrawItems(gr As Graphics)
            Dim offset = AutoScrollPosition
            For Each g In Gallery.Groups
                For Each item In g.Items
                    If item.Image Is Nothing Then Continue For
                    Dim r = item.Bounds
                    r.Offset(offset)
                    Dim scale = Math.Min(r.Width / item.Image.Width, r.Height / item.Image.Height)
                    Dim w = CInt(item.Image.Width * scale), h = CInt(item.Image.Height * scale)
                    gr.DrawImage(item.Image, r.X + (r.Width - w) \ 2, r.Y + (r.Height - h) \ 2, w, h)
                Next
            Next
        End Sub

        ''' <summary>The gallery item under a point of the control's client area.</summary>
        Public Function CalcHitInfo(pt As Point) As DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitInfo
            Dim p = New Point(pt.X - AutoScrollPosition.X, pt.Y - AutoScrollPosition.Y)
            Dim item = Gallery.Groups.SelectMany(Function(g) g.Items).FirstOrDefault(Function(i) i.Bounds.Contains(p))
            Return New DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitInfo(item)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Arrange()
        End Sub
    End Class

    ''' <summary>The inner area of a GalleryControl; the control itself draws the items.</summary>
    Public Class GalleryControlClient
        Inherits Control
        Public Property GalleryControl As GalleryControl
    End Class

    ''' <summary>A drop-down gallery attached to a ribbon.</summary>
    Public Class GalleryDropDown
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' The drop-down opens through PopupMenu.ShowPopup, which fills only item links, so this
        ''' gallery's items never appear, unlike in DevExpress.
        ''' </summary>
        Public ReadOnly Property Gallery As New RibbonGallery()
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.ViewInfo

    Public Enum RibbonHitTest
        None
        GalleryItem
    End Enum

    Public Class RibbonHitInfo
        Public Sub New(item As DevExpress.XtraBars.Ribbon.GalleryItem)
            GalleryItem = item
            HitTest = If(item Is Nothing, RibbonHitTest.None, RibbonHitTest.GalleryItem)
        End Sub
        Public ReadOnly Property HitTest As RibbonHitTest
        Public ReadOnly Property GalleryItem As DevExpress.XtraBars.Ribbon.GalleryItem
    End Class

End Namespace
