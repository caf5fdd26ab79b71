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

        Private _menu As PopupMenuStrip

        ''' <summary>The menu's window, and the drop-down of a sub-menu on a bar or ribbon. While it is open,
        ''' Escape or a mouse press outside it and its submenus closes it as Escape does (Mono misses both
        ''' when the menu does not hold the keyboard); the press still goes on to its control. A press on
        ''' the button that opened it is left to that button, which closes it.</summary>
        Friend Class PopupMenuStrip
            Inherits ContextMenuStrip
            Implements IMessageFilter
            Protected Overrides Sub OnOpened(e As EventArgs)
                MyBase.OnOpened(e)
                Application.AddMessageFilter(Me)
            End Sub
            Protected Overrides Sub OnClosed(e As ToolStripDropDownClosedEventArgs)
                Application.RemoveMessageFilter(Me)
                MyBase.OnClosed(e)
            End Sub
            Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Const WM_KEYDOWN = &H100, WM_LBUTTONDOWN = &H201, WM_RBUTTONDOWN = &H204
                If m.Msg = WM_KEYDOWN AndAlso CInt(m.WParam) = Keys.Escape Then
                    CloseAndRelease()
                    Return True
                End If
                If m.Msg <> WM_LBUTTONDOWN AndAlso m.Msg <> WM_RBUTTONDOWN Then Return False
                Dim c = Control.FromChildHandle(m.HWnd)
                Dim d = TryCast(c, ToolStripDropDown)
                While d IsNot Nothing AndAlso d IsNot Me
                    d = If(d.OwnerItem Is Nothing, Nothing, TryCast(d.OwnerItem.Owner, ToolStripDropDown))
                End While
                Dim onOwner = OwnerItem IsNot Nothing AndAlso c Is OwnerItem.Owner AndAlso OwnerItem.Bounds.Contains(OwnerItem.Owner.PointToClient(Cursor.Position))
                If d Is Nothing AndAlso Not onOwner Then CloseAndRelease()
                Return False
            End Function
            Private Sub CloseAndRelease()
                If Not ProcessDialogKey(Keys.Escape) Then Close()
            End Sub
        End Class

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
            If _menu Is Nothing OrElse _menu.IsDisposed Then _menu = New PopupMenuStrip()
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
    ''' the window hides when it loses the focus or, while it is shown, at a mouse press outside it
    ''' (Mono misses the focus loss without a window manager); the press still goes on to its control.</summary>
    Public Class PopupControlContainer
        Inherits Control
        Implements ISupportInitialize, IPopupControl, IPopup, IMessageFilter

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
                AddHandler _dropDown.VisibleChanged, Sub() If _dropDown.Visible Then Application.AddMessageFilter(Me) Else Application.RemoveMessageFilter(Me)
            End If
            _dropDown.Location = screenPoint
            _dropDown.Show()
        End Sub

        Public Sub ClosePopup() Implements IPopup.ClosePopup
            If _dropDown IsNot Nothing Then _dropDown.Hide()
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_LBUTTONDOWN = &H201, WM_RBUTTONDOWN = &H204
            Dim c = Control.FromChildHandle(m.HWnd)
            If (m.Msg = WM_LBUTTONDOWN OrElse m.Msg = WM_RBUTTONDOWN) AndAlso c IsNot _dropDown AndAlso Not _dropDown.Contains(c) Then ClosePopup()
            Return False
        End Function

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
