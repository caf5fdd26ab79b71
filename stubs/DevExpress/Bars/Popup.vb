' Stand-in for the DevExpress WinForms suite (not available here): the pop-ups of bars - a
' PopupMenu shown as a ContextMenuStrip of its item links, and a PopupControlContainer whose
' controls are shown in a drop-down - opened at a screen point and closed on request.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Interface IPopup
        Sub ShowPopup(screenPoint As Point)
        Sub ClosePopup()
    End Interface

    ''' <summary>Something a drop-down button can open.</summary>
    Public Interface IPopupControl
        ReadOnly Property IPopup As IPopup
    End Interface

    ''' <summary>A context menu of item links.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize, IPopupControl, IPopup

        Private _menu As ContextMenuStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
            LinksPersistInfo = New LinkPersistInfoCollection(ItemLinks)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinkPersistInfoCollection

        Public ReadOnly Property IPopup As IPopup Implements IPopupControl.IPopup
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Opens the menu, made from the current links, at a screen point.</summary>
        Public Sub ShowPopup(screenPoint As Point) Implements IPopup.ShowPopup
            If _menu Is Nothing OrElse _menu.IsDisposed Then _menu = New ContextMenuStrip()
            Dim host As New BarViewHost With {.InMenu = True}
            If Ribbon IsNot Nothing Then
                host.Images = Ribbon.Images
            ElseIf Manager IsNot Nothing Then
                host.Images = Manager.Images
            End If
            host.Fill(_menu.Items, ItemLinks)
            _menu.Show(screenPoint)
        End Sub

        Public Sub ClosePopup() Implements IPopup.ClosePopup
            If _menu IsNot Nothing Then _menu.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel of controls that a drop-down button opens under itself. It stays hidden
    ''' where the designer put it and is moved into the drop-down the first time it opens.</summary>
    Public Class PopupControlContainer
        Inherits Control
        Implements ISupportInitialize, IPopupControl, IPopup

        Private _dropDown As ToolStripDropDown

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        Public ReadOnly Property IPopup As IPopup Implements IPopupControl.IPopup
            Get
                Return Me
            End Get
        End Property

        Public Sub ShowPopup(screenPoint As Point) Implements IPopup.ShowPopup
            If _dropDown Is Nothing Then
                Dim size = Me.Size
                If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
                Visible = True
                Dim host As New ToolStripControlHost(Me) With {.AutoSize = False, .Size = size, .Margin = Padding.Empty, .Padding = Padding.Empty}
                _dropDown = New ToolStripDropDown() With {.Padding = Padding.Empty}
                _dropDown.Items.Add(host)
            End If
            _dropDown.Show(screenPoint)
        End Sub

        Public Sub ClosePopup() Implements IPopup.ClosePopup
            If _dropDown IsNot Nothing Then _dropDown.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
