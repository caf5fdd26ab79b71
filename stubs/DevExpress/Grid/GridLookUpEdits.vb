' Stand-in for the DevExpress grid lookup editors (GridLookUpEdit, SearchLookUpEdit and their
' repository items, not available here): lookup editors whose popup is a grid showing the
' DataSource through Properties.View; clicking a row (or Enter) picks its ValueMember.
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Repository

    Public Enum GridLookUpViewType
        [Default]
        GridView
        CardView
        LayoutView
        BandedView
        AdvBandedView
    End Enum

    ''' <summary>The settings of a GridLookUpEdit: the lookup settings and the popup's grid view.</summary>
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Private _view As GridView

        Public Property ViewType As GridLookUpViewType = GridLookUpViewType.Default
        Public Property PopupFilterMode As Object
        Public Property ShowFooter As Boolean

        ''' <summary>The view the popup grid shows.</summary>
        Public Property View As GridView
            Get
                If _view Is Nothing Then _view = New GridView()
                Return _view
            End Get
            Set(value As GridView)
                _view = value
            End Set
        End Property

        Public Property PopupView As GridView
            Get
                Return View
            End Get
            Set(value As GridView)
                View = value
            End Set
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "GridLookUpEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New GridLookUpEdit()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim g = TryCast(item, RepositoryItemGridLookUpEdit)
            If g Is Nothing Then Return
            ' Only the view and ViewType are copied here, after the base settings. ShowFooter and
            ' PopupFilterMode keep their own values in this stub, unlike DevExpress, where Assign
            ' copies the settings of the source repository item.
            _view = g.View
            ViewType = g.ViewType
        End Sub
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEdit

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SearchLookUpEdit"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New SearchLookUpEdit()
            e.Properties.Assign(Me)
            Return e
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A lookup editor whose popup is a grid of the DataSource rows.</summary>
    Public Class GridLookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            End Get
        End Property

        Protected Overridable ReadOnly Property ShowsFindPanel As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>A grid showing Properties.View over the DataSource, with the current value's row focused.</summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim p = Properties
            If p.DataSource Is Nothing Then Return Nothing
            Dim view = p.View
            Dim g As New DevExpress.XtraGrid.GridControl With {.Size = New Size(Math.Max(Width, 350), 260)}
            g.MainView = view
            g.DataSource = p.DataSource
            Dim h = If(p.ValueMember = "", DevExpress.XtraGrid.GridControl.InvalidRowHandle, view.LocateByValue(p.ValueMember, EditValue))
            If h >= 0 Then view.FocusedRowHandle = h
            If ShowsFindPanel Then g.ShowFindPanel(True)
            AddHandler g.Table.CellMouseClick, Sub(s, e)
                                                   ' Chosen once the grid has done with the click: choosing disposes the grid.
                                                   If e.RowIndex >= 0 AndAlso e.Button = MouseButtons.Left Then g.BeginInvoke(New MethodInvoker(Sub() Choose(view, view.GetVisibleRowHandle(e.RowIndex))))
                                               End Sub
            AddHandler g.Table.KeyDown, Sub(s, e)
                                            If e.KeyCode = Keys.Enter Then
                                                Choose(view, view.FocusedRowHandle)
                                                e.Handled = True
                                            ElseIf e.KeyCode = Keys.Escape Then
                                                CancelPopup()
                                                e.Handled = True
                                            End If
                                        End Sub
            Return g
        End Function

        Private Sub Choose(view As GridView, rowHandle As Integer)
            Dim row = view.GetRow(rowHandle)
            If row IsNot Nothing Then ClosePopupWithValue(Properties.GetKeyValue(row))
        End Sub
    End Class

    ''' <summary>A grid lookup editor whose popup also has a find box.</summary>
    Public Class SearchLookUpEdit
        Inherits GridLookUpEdit

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowsFindPanel As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

End Namespace
