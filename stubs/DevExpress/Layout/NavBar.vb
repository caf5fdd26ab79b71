' Stand-in for the DevExpress WinForms suite (not available here): the navigation bar as a
' navigation pane - the active group's caption on top, its control container below, and a button
' for each group at the bottom when there are several.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraNavBar

    Public Enum NavBarGroupStyle
        [Default]
        LargeIconsText
        SmallIconsText
        ControlContainer
    End Enum

    Public Class NavBarImageOptions
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImage As Image
        Public Property LargeImage As Image
    End Class

    Public Class NavPaneOptions
        Public Property ExpandedWidth As Integer
        Public Property ShowExpandButton As Boolean = True
        Public Property ShowOverflowButton As Boolean = True
    End Class

    ''' <summary>The controls a group shows as its content.</summary>
    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class NavBarGroup
        Inherits Component

        Private _caption As String = ""
        Friend _owner As NavBarControl

        Public Sub New()
        End Sub

        Public Property Name As String = ""
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property Expanded As Boolean
        Public Property GroupClientHeight As Integer
        Public Property GroupStyle As NavBarGroupStyle
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property ImageOptions As New NavBarImageOptions()

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                If _owner IsNot Nothing Then _owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class NavBarGroupCollection
        Inherits Collection(Of NavBarGroup)

        Private ReadOnly _owner As NavBarControl

        Friend Sub New(owner As NavBarControl)
            _owner = owner
        End Sub

        Public Sub AddRange(groups As NavBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item._owner = _owner
            _owner.PerformLayout()
        End Sub
    End Class

    Public Class NavBarControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Const HeadHeight As Integer = 24
        Private Const ButtonHeight As Integer = 26
        Private _active As NavBarGroup
        Private _captionFont As Font

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            DoubleBuffered = True
        End Sub

        Public ReadOnly Property Groups As NavBarGroupCollection
        ''' <summary>
        ''' This stub stores OptionsNavPane but never uses it, so no expand or overflow button is
        ''' drawn and ExpandedWidth sets no width. The DevExpress navigation pane shows these
        ''' buttons when ShowExpandButton and ShowOverflowButton are true.
        ''' </summary>
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions()
        Public Property LargeImages As Object
        Public Property SmallImages As Object
        ''' <summary>
        ''' This stub stores View but never reads it and always draws the plain caption-and-buttons
        ''' pane. In DevExpress the chosen registrator, such as the skinned navigation pane, decides
        ''' how the bar is painted.
        ''' </summary>
        Public Property View As ViewInfo.BaseViewInfoRegistrator

        Public Property ActiveGroup As NavBarGroup
            Get
                Return If(_active, Groups.FirstOrDefault())
            End Get
            Set(value As NavBarGroup)
                _active = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property ButtonCount As Integer
            Get
                Return If(Groups.Count > 1, Groups.Count, 0)
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim active = ActiveGroup
            For Each g In Groups
                If g.ControlContainer Is Nothing Then Continue For
                If g.ControlContainer.Parent IsNot Me Then Controls.Add(g.ControlContainer)
                g.ControlContainer.Visible = g Is active
                If g Is active Then g.ControlContainer.Bounds = New Rectangle(0, HeadHeight, ClientSize.Width, Math.Max(0, ClientSize.Height - HeadHeight - ButtonCount * ButtonHeight))
            Next
        End Sub

        Private Function ButtonRect(i As Integer) As Rectangle
            Return New Rectangle(0, ClientSize.Height - (ButtonCount - i) * ButtonHeight, ClientSize.Width, ButtonHeight)
        End Function

        Private Function CaptionFont(g As NavBarGroup) As Font
            If g.Appearance.HasFont Then Return g.Appearance.Font
            If _captionFont Is Nothing Then _captionFont = New Font(Font, FontStyle.Bold)
            Return _captionFont
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _captionFont?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim active = ActiveGroup
            If active Is Nothing Then Return
            Dim head As New Rectangle(0, 0, ClientSize.Width, HeadHeight)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, head)
            TextRenderer.DrawText(e.Graphics, active.Caption, CaptionFont(active), head, SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            For i = 0 To ButtonCount - 1
                Dim r = ButtonRect(i)
                ' The group buttons in this stub show the caption only, and ImageOptions,
                ' LargeImages and SmallImages are never drawn. DevExpress draws each group's image
                ' on its button.
                e.Graphics.FillRectangle(If(Groups(i) Is active, SystemBrushes.ControlLight, SystemBrushes.Control), r)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                TextRenderer.DrawText(e.Graphics, Groups(i).Caption, CaptionFont(Groups(i)), r, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Next
        End Sub

        ''' <summary>Clicking a group's button makes it the active group.</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For i = 0 To ButtonCount - 1
                If ButtonRect(i).Contains(e.Location) Then ActiveGroup = Groups(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo
    Public Class BaseViewInfoRegistrator
    End Class

    Public Class SkinNavigationPaneViewInfoRegistrator
        Inherits BaseViewInfoRegistrator
    End Class
End Namespace
