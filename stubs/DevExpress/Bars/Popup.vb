' Stand-in for the DevExpress WinForms suite (not available here): the pop-ups of bars - a
' PopupMenu shown as a ContextMenuStrip of its item links, and a PopupControlContainer whose
' controls are shown in a borderless window - opened at a screen point and closed on request.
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
    ''' where the designer put it and is moved into a borderless window the first time it opens;
    ''' the window hides when it loses the focus.</summary>
    Public Class PopupControlContainer
        Inherits Control
        Implements ISupportInitialize, IPopupControl, IPopup

        ''' <summary>A borderless window: Mono does not draw controls hosted in a ToolStripDropDown.</summary>
        Private _dropDown As Form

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
                Dock = DockStyle.Fill
                _dropDown = New Form() With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .ClientSize = size}
                _dropDown.Controls.Add(Me)
                AddHandler _dropDown.Deactivate, Sub() _dropDown.Hide()
            End If
            _dropDown.Location = screenPoint
            _dropDown.Show()
        End Sub

        Public Sub ClosePopup() Implements IPopup.ClosePopup
            If _dropDown IsNot Nothing Then _dropDown.Hide()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            MyBase.Dispose(disposing)
            If disposing AndAlso _dropDown IsNot Nothing Then _dropDown.Dispose()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
