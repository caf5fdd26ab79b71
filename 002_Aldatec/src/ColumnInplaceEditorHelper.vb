Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' A lookup editor in a grid column's header: the header shows the column caption and the value
''' chosen; a click on the header opens the editor there, and choosing a value closes it.
''' </summary>
Public Class ColumnInplaceEditorHelper
    ''' <summary>
    ''' Template for each editor that View_MouseDown creates, and the source of the header's display
    ''' text.
    ''' </summary>
    Private ReadOnly m_Item As RepositoryItemLookUpEdit
    Private m_Editor As LookUpEdit
    ''' <summary>
    ''' The chosen value outlives the editor: it is kept here and drawn into the header.
    ''' </summary>
    Private m_EditValue As Object

    Public Sub New(column As GridColumn, item As RepositoryItemLookUpEdit)
        gridColumn = column
        m_Item = item
        Dim view = DirectCast(column.View, GridView)
        ' These handlers tie the helper to the column's view: header painting and clicks both run
        ' through it.
        AddHandler view.CustomDrawColumnHeader, AddressOf View_CustomDrawColumnHeader
        AddHandler view.MouseDown, AddressOf View_MouseDown
    End Sub

    Public ReadOnly Property gridColumn As GridColumn

    Public Property EditValue As Object
        Get
            Return m_EditValue
        End Get
        Set(value As Object)
            m_EditValue = value
            ' Invalidating the whole grid with its children makes the header repaint with the new
            ' value.
            gridColumn.View.GridControl?.Invalidate(True)
        End Set
    End Property

    ''' <summary>Takes the value of the open editor and closes it.</summary>
    Public Sub CloseEditor()
        If m_Editor Is Nothing Then Return
        Dim ed = m_Editor
        ' Cleared first so that the EditValueChanged and Leave handlers, which can fire again
        ' while the editor is removed or disposed, find no editor and return.
        m_Editor = Nothing
        EditValue = ed.EditValue
        ed.Parent?.Controls.Remove(ed)
        ed.Dispose()
    End Sub

    Private Sub View_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs)
        If e.Column IsNot gridColumn Then Return
        ' An empty or Nothing value is passed as Nothing so that the lookup shows its null text;
        ' otherwise the caption is followed by " -> " and the value's display text.
        e.Info.Caption = gridColumn.GetCaption() & " -> " & m_Item.GetDisplayText(If(Convert.ToString(m_EditValue) = "", Nothing, m_EditValue))
        e.Painter.DrawObject(e.Info)
        e.Handled = True
    End Sub

    Private Sub View_MouseDown(sender As Object, e As MouseEventArgs)
        Dim view = DirectCast(sender, GridView)
        Dim hit = view.CalcHitInfo(e.Location)
        ' Only a click on this column's header opens the editor; clicks on cells or other headers
        ' are ignored.
        If hit.Column IsNot gridColumn OrElse hit.HitTest <> DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Then Return
        CloseEditor()
        m_Editor = DirectCast(m_Item.CreateEditor(), LookUpEdit)
        m_Editor.EditValue = m_EditValue
        ' A 200 by 24 editor at the top of the grid, starting 100 pixels left of the click and
        ' clamped at the left edge.
        m_Editor.SetBounds(Math.Max(0, e.X - 100), 0, 200, 24)
        view.GridControl.Controls.Add(m_Editor)
        m_Editor.BringToFront()
        m_Editor.Focus()
        ' Any change of value, or losing focus, commits and closes, so the first pick from the
        ' popup ends the edit.
        AddHandler m_Editor.EditValueChanged, Sub() CloseEditor()
        AddHandler m_Editor.Leave, Sub() CloseEditor()
        m_Editor.ShowPopup()
    End Sub
End Class
