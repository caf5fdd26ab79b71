Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The check state of a grid column's header check box, kept in the column's Tag.
''' </summary>
Public Class ColumnStateRepository
    ''' <summary>
    ''' Starts False for every column and flips on each left click on the check column's header.
    ''' </summary>
    Public Property Checked As Boolean
    Public Property State As DevExpress.Utils.Drawing.ObjectState
End Class

Public Class ColumnCheckedChangedEventArgs
    Inherits EventArgs
    Public Sub New(column As GridColumn, checked As Boolean)
        Me.Column = column
        Me.Checked = checked
    End Sub
    Public ReadOnly Property Column As GridColumn
    Public ReadOnly Property Checked As Boolean
End Class

''' <summary>
''' Draws a check box in the header of the view's column bound to CheckFieldName; a click on that
''' header toggles it and raises ColumnCheckedChanged, so the form can check or clear every row.
''' </summary>
Public Class GridViewColumnCheckboxHeader
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' WithEvents attaches the Handles methods below to whichever view is assigned. Setting View to
    ''' another grid view moves them there, and setting it to Nothing stops drawing and toggling.
    ''' </summary>
    Private WithEvents m_view As GridView

    Public Event ColumnCheckedChanged(sender As Object, e As ColumnCheckedChangedEventArgs)

    Public Property CheckFieldName As String = ""
    Public Property DrawCheckBoxByDefault As Boolean = True

    Public Property View As GridView
        Get
            Return m_view
        End Get
        Set(value As GridView)
            m_view = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when there is no view or no field name. Nothing then matches no header, so
    ''' no box is drawn and no click toggles.
    ''' </summary>
    Private Function CheckColumn() As GridColumn
        If m_view Is Nothing OrElse String.IsNullOrEmpty(CheckFieldName) Then Return Nothing
        Return m_view.Columns.ColumnByFieldName(CheckFieldName)
    End Function

    ''' <summary>
    ''' Creates the state on first use and keeps it in the column's Tag. Any other object already in
    ''' Tag is replaced.
    ''' </summary>
    Private Shared Function StateOf(column As GridColumn) As ColumnStateRepository
        Dim state = TryCast(column.Tag, ColumnStateRepository)
        If state Is Nothing Then
            state = New ColumnStateRepository()
            column.Tag = state
        End If
        Return state
    End Function

    ''' <summary>
    ''' Stores the state before raising the event, so handlers that read the column's state see the
    ''' new value.
    ''' </summary>
    Private Sub SetChecked(column As GridColumn, checked As Boolean)
        StateOf(column).Checked = checked
        ' Invalidate(True) repaints the control and its children, so the header shows the new box
        ' state at once.
        If m_view.GridControl IsNot Nothing Then m_view.GridControl.Invalidate(True)
        RaiseEvent ColumnCheckedChanged(Me, New ColumnCheckedChangedEventArgs(column, checked))
    End Sub

    Private Sub m_view_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs) Handles m_view.CustomDrawColumnHeader
        ' Headers of other columns return without setting Handled, so the grid paints them
        ' normally.
        If Not DrawCheckBoxByDefault OrElse e.Column Is Nothing OrElse e.Column IsNot CheckColumn() Then Return
        e.Painter.DrawObject(e.Info)
        ' Centres a 13×13 box in the header. For example, X=100 and Width=80 give a left edge of
        ' 100 + 67 \ 2 = 133.
        Dim box As New Rectangle(e.Bounds.X + (e.Bounds.Width - 13) \ 2, e.Bounds.Y + (e.Bounds.Height - 13) \ 2, 13, 13)
        ControlPaint.DrawCheckBox(e.Graphics, box, If(StateOf(e.Column).Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        ' Marks the header as drawn here, so the grid does not paint its default header over the
        ' box.
        e.Handled = True
    End Sub

    Private Sub m_view_MouseDown(sender As Object, e As MouseEventArgs) Handles m_view.MouseDown
        If e.Button <> MouseButtons.Left Then Return
        Dim hit = m_view.CalcHitInfo(e.Location)
        ' A left click anywhere inside the check column's header toggles the box. The column is
        ' matched by reference against the one found by field name.
        If hit.InColumn AndAlso hit.Column IsNot Nothing AndAlso hit.Column Is CheckColumn() Then SetChecked(hit.Column, Not StateOf(hit.Column).Checked)
    End Sub
End Class
