' Stand-in for the DevExpress WinForms suite (not available here): the tab control, on the
' WinForms TabControl. TabPages holds every page; only the pages with PageVisible stand in the
' WinForms control, so a hidden page really disappears. Close buttons are drawn in the headers.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraTab.ViewInfo

Namespace DevExpress.XtraTab

    <Flags>
    Public Enum TabButtons
        None = 0
        Prev = 1
        [Next] = 2
        Close = 4
        [Default] = 8
    End Enum

    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
    End Enum

    ''' <summary>The appearances of tab headers: kept; the active header's font is drawn when close buttons are shown.</summary>
    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject()
        Public ReadOnly Property HeaderActive As New AppearanceObject()
        Public ReadOnly Property HeaderDisabled As New AppearanceObject()
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject()
        Public ReadOnly Property PageClient As New AppearanceObject()
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraTabPage
        Public ReadOnly Property PrevPage As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class XtraTabPage
        Inherits TabPage

        Friend _owner As XtraTabControl
        Private _visible As Boolean = True
        Private _showClose As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
            UseVisualStyleBackColor = True
        End Sub

        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If _owner IsNot Nothing Then _owner.SyncPages()
            End Set
        End Property

        ''' <summary>
        ''' PageEnabled only sets Control.Enabled, so a disabled page's header can still be clicked
        ''' and selected in this stub, unlike DevExpress, where a disabled page cannot be selected.
        ''' </summary>
        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property

        Public Property ShowCloseButton As DefaultBoolean
            Get
                Return _showClose
            End Get
            Set(value As DefaultBoolean)
                _showClose = value
                If _owner IsNot Nothing Then _owner.SyncPages()
            End Set
        End Property
    End Class

    ''' <summary>All pages of a tab control, shown or hidden, in their order.</summary>
    Public Class XtraTabPageCollection
        Implements IEnumerable(Of XtraTabPage)

        Private ReadOnly _owner As XtraTabControl
        Private ReadOnly _list As New List(Of XtraTabPage)

        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function Add(page As XtraTabPage) As XtraTabPage
            Insert(_list.Count, page)
            Return page
        End Function

        Public Sub AddRange(pages As XtraTabPage())
            For Each p In pages
                Insert(_list.Count, p)
            Next
        End Sub

        Public Sub Insert(index As Integer, page As XtraTabPage)
            _list.Remove(page)
            _list.Insert(Math.Min(index, _list.Count), page)
            page._owner = _owner
            _owner.SyncPages()
        End Sub

        Public Sub Move(newIndex As Integer, page As XtraTabPage)
            Insert(newIndex, page)
        End Sub

        Public Sub Remove(page As XtraTabPage)
            If page Is Nothing OrElse Not _list.Remove(page) Then Return
            page._owner = Nothing
            _owner.SyncPages()
        End Sub

        Public Sub RemoveAt(index As Integer)
            Remove(_list(index))
        End Sub

        Public Sub Clear()
            For Each p In _list
                p._owner = Nothing
            Next
            _list.Clear()
            _owner.SyncPages()
        End Sub

        Public Function IndexOf(page As XtraTabPage) As Integer
            Return _list.IndexOf(page)
        End Function

        Public Function Contains(page As XtraTabPage) As Boolean
            Return _list.Contains(page)
        End Function

        ''' <summary>Walks a copy, so pages may be removed while walking.</summary>
        Public Function GetEnumerator() As IEnumerator(Of XtraTabPage) Implements IEnumerable(Of XtraTabPage).GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _initCount As Integer
        Private _syncing As Boolean
        Private _last As XtraTabPage
        Private _showHeader As DefaultBoolean = DefaultBoolean.Default
        Private _closeMode As ClosePageButtonShowMode
        Private _headerButtons As TabButtons

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        Public ReadOnly Property AppearancePage As New PageAppearance()
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        ''' <summary>Raised with ClosePageButtonEventArgs when a page's close button is clicked.</summary>
        Public Event CloseButtonClick As EventHandler

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        ''' <summary>The selected page's place in TabPages (hidden pages counted).</summary>
        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DefaultBoolean)
                _showHeader = value
                For Each p As TabPage In MyBase.TabPages
                    p.Bounds = DisplayRectangle
                Next
                Invalidate()
            End Set
        End Property

        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
            Get
                Return _closeMode
            End Get
            Set(value As ClosePageButtonShowMode)
                _closeMode = value
                UpdateDrawMode()
            End Set
        End Property

        Public Property HeaderButtons As TabButtons
            Get
                Return _headerButtons
            End Get
            Set(value As TabButtons)
                _headerButtons = value
                ' Only the Close flag has any effect here: Prev and Next draw no header buttons in
                ' this stub, while DevExpress shows them as navigation buttons in the header.
                UpdateDrawMode()
            End Set
        End Property

        ''' <summary>With the header hidden the pages take the whole control.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If _showHeader = DefaultBoolean.False Then Return ClientRectangle
                Return MyBase.DisplayRectangle
            End Get
        End Property

        ''' <summary>Puts the shown pages, in order, into the WinForms control.</summary>
        Friend Sub SyncPages()
            _syncing = True
            Try
                Dim shown = TabPages.Where(Function(p) p.PageVisible).ToList()
                For Each p In MyBase.TabPages.Cast(Of TabPage)().Where(Function(t) Not shown.Contains(TryCast(t, XtraTabPage))).ToList()
                    MyBase.TabPages.Remove(p)
                Next
                For k = 0 To shown.Count - 1
                    If k < MyBase.TabPages.Count AndAlso MyBase.TabPages(k) Is shown(k) Then Continue For
                    If MyBase.TabPages.Contains(shown(k)) Then MyBase.TabPages.Remove(shown(k))
                    MyBase.TabPages.Insert(k, shown(k))
                Next
                If SelectedTab Is Nothing AndAlso MyBase.TabPages.Count > 0 Then SelectedIndex = 0
                ' A page re-inserted at the selected index is not shown by the WinForms control itself.
                For Each p As TabPage In MyBase.TabPages
                    CType(p, Control).Visible = p Is SelectedTab
                Next
            Finally
                _syncing = False
            End Try
            UpdateDrawMode()
            RaiseIfChanged()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _syncing Then RaiseIfChanged()
            If DrawMode = TabDrawMode.OwnerDrawFixed Then Invalidate()
        End Sub

        Private Sub RaiseIfChanged()
            Dim cur = SelectedTabPage
            If cur Is _last Then Return
            Dim prev = _last
            _last = cur
            If _initCount = 0 Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, cur))
        End Sub

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
        End Sub

        Public Sub LayoutChanged()
            PerformLayout()
            Invalidate()
        End Sub

        ''' <summary>
        ''' Only Page is filled, and it stays Nothing outside the headers; the DevExpress hit info
        ''' also tells what kind of element lies under the point.
        ''' </summary>
        Public Function CalcHitInfo(pt As Point) As XtraTabHitInfo
            Dim hit As New XtraTabHitInfo()
            For i = 0 To MyBase.TabPages.Count - 1
                If GetTabRect(i).Contains(pt) Then hit.Page = TryCast(MyBase.TabPages(i), XtraTabPage)
            Next
            Return hit
        End Function

        Private Function ShowsClose(p As XtraTabPage) As Boolean
            If p Is Nothing OrElse p.ShowCloseButton = DefaultBoolean.False Then Return False
            If p.ShowCloseButton = DefaultBoolean.True OrElse _closeMode = ClosePageButtonShowMode.InAllTabPageHeaders Then Return True
            ' With the Close flag of HeaderButtons, this stub draws the close glyph on the
            ' selected page's own header. DevExpress instead shows it as a separate button in the
            ' header button area.
            Return p Is SelectedTab AndAlso (_closeMode = ClosePageButtonShowMode.InActiveTabPageHeader OrElse _headerButtons.HasFlag(TabButtons.Close))
        End Function

        Private Sub UpdateDrawMode()
            Dim draw = _closeMode <> ClosePageButtonShowMode.Default OrElse _headerButtons.HasFlag(TabButtons.Close) OrElse
                       TabPages.Any(Function(p) p.ShowCloseButton = DefaultBoolean.True)
            Dim mode = If(draw, TabDrawMode.OwnerDrawFixed, TabDrawMode.Normal)
            If DrawMode = mode Then Return
            DrawMode = mode
            Padding = If(draw, New Point(14, 3), New Point(6, 3))
        End Sub

        Private Function CloseRect(i As Integer) As Rectangle
            Dim r = GetTabRect(i)
            Return New Rectangle(r.Right - 16, r.Y + (r.Height - 12) \ 2, 12, 12)
        End Function

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            If e.Index < 0 OrElse e.Index >= MyBase.TabPages.Count Then Return
            Dim p = MyBase.TabPages(e.Index)
            Dim active = e.Index = SelectedIndex
            Dim f = If(active AndAlso AppearancePage.HeaderActive.HasFont, AppearancePage.HeaderActive.Font, Font)
            Dim r = e.Bounds
            If ShowsClose(TryCast(p, XtraTabPage)) Then
                r.Width -= 14
                TextRenderer.DrawText(e.Graphics, "×", Font, CloseRect(e.Index), SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
            ' Header text is always drawn in SystemColors.ControlText, so the colors set in any of
            ' the appearances are ignored in this stub, unlike DevExpress, which paints headers
            ' with them.
            TextRenderer.DrawText(e.Graphics, p.Text, f, r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If DrawMode <> TabDrawMode.OwnerDrawFixed OrElse e.Button <> MouseButtons.Left Then Return
            For i = 0 To MyBase.TabPages.Count - 1
                Dim p = TryCast(MyBase.TabPages(i), XtraTabPage)
                If ShowsClose(p) AndAlso CloseRect(i).Contains(e.Location) Then
                    RaiseEvent CloseButtonClick(Me, New ClosePageButtonEventArgs(p))
                    Return
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            If _initCount = 0 Then _last = SelectedTabPage
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab.ViewInfo

    Public Class ClosePageButtonEventArgs
        Inherits EventArgs
        Public Sub New(page As XtraTabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Class XtraTabHitInfo
        Public Property Page As XtraTabPage
    End Class

End Namespace
