' Stand-in for the DevExpress grid view (DevExpress.XtraGrid.Views.Grid, .ViewInfo and
' .BandedGrid, not available here): the table view of a GridControl - its view options, its group
' rows expanded and collapsed, the events it raises while the grid paints and edits, and hit testing.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum CustomizationFormSortMode
        [Default]
        Alphabetical
        ByName
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ColumnHeaderAutoHeight As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property RowAutoHeight As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowHorizontalLines As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowVerticalLines As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowIndicator As Boolean = True
        Public Property ShowViewCaption As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowGroupedColumns As Boolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowGroup As Boolean = True
        Public Property AllowRowSizing As Boolean
        Public Property AllowSort As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property CustomizationFormSearchBoxVisible As Boolean
        Public Property AdvancedCustomizationFormSortMode As CustomizationFormSortMode
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
    End Class

    Public Class GridOptionsEditForm
        Public Property PopupEditFormWidth As Integer = 500
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property EvenRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OddRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FocusedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property SelectedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FooterPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property GroupPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property ViewCaption As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class
    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As DevExpress.Utils.AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property HighPriority As Boolean
    End Class
    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As DevExpress.Utils.AppearanceObject, cellValue As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property CellValue As Object
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, item As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = item
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    ''' <summary>Paints a column header in the default way.</summary>
    Public Class ColumnHeaderPainter
        Inherits DevExpress.Utils.Drawing.ObjectPainter
        Public Overrides Sub DrawObject(e As DevExpress.Utils.Drawing.ObjectInfoArgs)
            Dim info = TryCast(e, DevExpress.Utils.Drawing.HeaderObjectInfoArgs)
            If info Is Nothing OrElse info.Graphics Is Nothing Then Return
            Dim g = info.Graphics
            Dim r = info.Bounds
            ' This stub paints a flat fill, a one-pixel border and the caption. DevExpress header
            ' painters draw the skinned header, with its sort glyph and filter button. So calling
            ' e.Painter.DrawObject from a CustomDrawColumnHeader handler gives a plainer header
            ' here than in DevExpress.
            Using b As New SolidBrush(If(info.Appearance.BackColor.IsEmpty, SystemColors.Control, info.Appearance.BackColor))
                g.FillRectangle(b, r)
            End Using
            ControlPaint.DrawBorder(g, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If info.InnerElements.Count > 0 AndAlso Not String.IsNullOrEmpty(info.Caption) Then
                TextRenderer.DrawText(g, info.Caption, info.Appearance.Font, Rectangle.Inflate(r, -3, 0),
                                      If(info.Appearance.ForeColor.IsEmpty, SystemColors.ControlText, info.Appearance.ForeColor),
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
    End Class

    ''' <summary>A column header about to be painted.</summary>
    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(graphics As Graphics, column As GridColumn, info As DevExpress.Utils.Drawing.HeaderObjectInfoArgs)
            Me.Graphics = graphics
            Me.Column = column
            Me.Info = info
            Me.Painter = New ColumnHeaderPainter()
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Info As DevExpress.Utils.Drawing.HeaderObjectInfoArgs
        Public ReadOnly Property Painter As ColumnHeaderPainter
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return Info.Bounds
            End Get
        End Property
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub ColumnHeaderCustomDrawEventHandler(sender As Object, e As ColumnHeaderCustomDrawEventArgs)

    ''' <summary>The table view of a grid.</summary>
    Public Class GridView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            GridControl = grid
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()
        Public ReadOnly Property OptionsEditForm As New GridOptionsEditForm()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupFormat As String = "{0}: [#image]{1} {2}"
        Public Property NewItemRowText As String = ""
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property RowHeight As Integer = -1
        Public Property DetailHeight As Integer = 350
        Public Property FixedLineWidth As Integer = 2
        Public Property LevelIndent As Integer = -1
        Public Property PreviewFieldName As String = ""

        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawColumnHeader As ColumnHeaderCustomDrawEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event InitNewRow As InitNewRowEventHandler

        ''' <summary>Rows are grouped by the first GroupCount sorted columns (kept in sort order).</summary>
        Public Property GroupCount As Integer
            Get
                Return GroupCountCore
            End Get
            Set(value As Integer)
                GroupCountCore = Math.Max(0, value)
                RefreshData()
            End Set
        End Property

        ''' <summary>True for a group row: its handle is negative, -1 for the first.</summary>
        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return GroupRowOf(rowHandle) IsNot Nothing
        End Function

        Public Sub ExpandAllGroups()
            SetGroupsExpanded(GroupRows, True)
        End Sub

        Public Sub CollapseAllGroups()
            SetGroupsExpanded(GroupRows, False)
        End Sub

        Public Sub ExpandGroupRow(rowHandle As Integer)
            SetRowExpanded(rowHandle, True)
        End Sub

        Public Function GetRowExpanded(rowHandle As Integer) As Boolean
            Dim g = GroupRowOf(rowHandle)
            Return g IsNot Nothing AndAlso g.Expanded
        End Function

        ''' <summary>Expands or collapses a group row; a data row's handle does nothing.</summary>
        Public Sub SetRowExpanded(rowHandle As Integer, expanded As Boolean)
            Dim g = GroupRowOf(rowHandle)
            If g IsNot Nothing Then SetGroupsExpanded({g}, expanded)
        End Sub

        ''' <summary>The text of a group row, after GroupFormat: "[-] Asset Type: Loader", indented by its level;
        ''' without the drawn expander when withExpander is False.</summary>
        Friend Function GetGroupRowText(rowHandle As Integer, Optional withExpander As Boolean = True) As String
            Dim g = GroupRowOf(rowHandle)
            If g Is Nothing Then Return ""
            ' The [#image] placeholder is removed, and {2} is filled with an empty string before
            ' the trim. So group summary text never appears in a group row in this stub, unlike
            ' DevExpress, where {2} carries the group row's summary. For example, GroupFormat
            ' "{0}: [#image]{1} {2}" gives "Asset Type: Loader".
            Dim text = String.Format(GroupFormat.Replace("[#image]", ""), g.Column.GetCaption(), FormatCellValue(g.Value, g.Column, g.Column.ColumnEdit), "").Trim()
            Return New String(" "c, 4 * g.Level) & If(Not withExpander, "", If(g.Expanded, "[-] ", "[+] ")) & text
        End Function

        Public Overrides Function GetRowCellRepositoryItem(rowHandle As Integer, column As GridColumn) As DevExpress.XtraEditors.Repository.RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, column.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function

        Protected Overrides Sub OnInitNewRow(rowHandle As Integer)
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(rowHandle))
        End Sub

        Friend Sub RaiseRowStyle(rowHandle As Integer, appearance As DevExpress.Utils.AppearanceObject)
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, appearance))
        End Sub

        Friend Sub RaiseRowCellStyle(rowHandle As Integer, column As GridColumn, appearance As DevExpress.Utils.AppearanceObject)
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(rowHandle, column, appearance, GetRowCellValue(rowHandle, column)))
        End Sub

        Friend Sub RaiseCustomDrawCell(e As RowCellCustomDrawEventArgs)
            RaiseEvent CustomDrawCell(Me, e)
        End Sub

        Friend Sub RaiseCustomDrawColumnHeader(e As ColumnHeaderCustomDrawEventArgs)
            RaiseEvent CustomDrawColumnHeader(Me, e)
        End Sub

        ''' <summary>What lies at a point of the grid's client area.</summary>
        Public Function CalcHitInfo(pt As Point) As ViewInfo.GridHitInfo
            If Not IsShown Then Return New ViewInfo.GridHitInfo(pt)
            Return GridControl.CalcHitInfo(pt)
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        ''' <summary>Shows a window listing the columns, where the user shows and hides them.</summary>
        Public Sub ShowCustomization()
            If GridControl Is Nothing Then Return
            Dim f As New Form With {.Text = DevExpress.XtraGrid.Localization.GridLocalizer.Active.GetLocalizedString(DevExpress.XtraGrid.Localization.GridStringId.CustomizationCaption),
                                    .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False, .Size = New Size(220, 300),
                                    .StartPosition = FormStartPosition.Manual, .Location = GridControl.PointToScreen(Point.Empty)}
            Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
            Dim cols = Columns.Where(Function(c) c.OptionsColumn.ShowInCustomizationForm AndAlso c.OptionsColumn.AllowShowHide).ToList()
            If OptionsCustomization.AdvancedCustomizationFormSortMode = CustomizationFormSortMode.Alphabetical Then cols = cols.OrderBy(Function(c) c.GetCaption()).ToList()
            For Each c In cols
                list.Items.Add(c, c.Visible)
            Next
            AddHandler list.ItemCheck, Sub(s, e) DirectCast(list.Items(e.Index), GridColumn).Visible = (e.NewValue = CheckState.Checked)
            f.Controls.Add(list)
            f.Show(GridControl.FindForm())
        End Sub

        Public Overrides Sub Assign(v As BaseView, copyEvents As Boolean)
            MyBase.Assign(v, copyEvents)
            Dim gv = TryCast(v, GridView)
            If gv Is Nothing Then Return
            ' Only ShowGroupPanel, ColumnAutoWidth and ShowFooter are copied from the source
            ' view's own settings. OptionsCustomization, OptionsMenu, OptionsEditForm, Appearance
            ' and the other OptionsView values keep this view's values in this stub. In
            ' DevExpress, Assign copies a view's settings.
            OptionsView.ShowGroupPanel = gv.OptionsView.ShowGroupPanel
            OptionsView.ColumnAutoWidth = gv.OptionsView.ColumnAutoWidth
            OptionsView.ShowFooter = gv.OptionsView.ShowFooter
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None
        Row
        RowCell
        RowIndicator
        Column
        ColumnPanel
        EmptyRow
        FindPanel
    End Enum

    ''' <summary>What lies at a point of a grid: a cell, a row, a column header or nothing.</summary>
    Public Class GridHitInfo
        Public Sub New(hitPoint As Point)
            Me.HitPoint = hitPoint
        End Sub
        Public ReadOnly Property HitPoint As Point
        Public Property HitTest As GridHitTest
        Public Property RowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property
        Public ReadOnly Property InDataRow As Boolean
            Get
                Return InRow AndAlso RowHandle >= 0
            End Get
        End Property
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property
        Public ReadOnly Property InGroupRow As Boolean
            Get
                Return InRow AndAlso RowHandle < 0 AndAlso RowHandle > DevExpress.XtraGrid.GridControl.AutoFilterRowHandle
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

    ''' <summary>A cell being painted: its bounds and the rectangle its value is drawn in.</summary>
    Public Class GridCellInfo
        Public Sub New(column As GridColumn, rowHandle As Integer, bounds As Rectangle)
            Me.Column = column
            Me.RowHandle = rowHandle
            Me.Bounds = bounds
            Me.CellValueRect = bounds
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property RowHandle As Integer
        Public Bounds As Rectangle
        Public CellValueRect As Rectangle
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridColumn
        Inherits GridColumn
        Public Property OwnerBand As GridBand
        Public Property RowIndex As Integer
        Public Property ColVIndex As Integer
    End Class

    Public Class GridBandColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)
        Private ReadOnly _band As GridBand
        Public Sub New(band As GridBand)
            _band = band
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            MyBase.InsertItem(index, item)
            item.OwnerBand = _band
        End Sub
        Public Sub AddRange(columns As BandedGridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>A caption over a group of columns of a banded view.</summary>
    Public Class GridBand
        Public Sub New()
            Columns = New GridBandColumnCollection(Me)
        End Sub
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property VisibleIndex As Integer
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Property Tag As Object
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Columns As GridBandColumnCollection
        Public ReadOnly Property Children As New GridBandCollection()
    End Class

    Public Class GridBandCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridBand)
        Public Sub AddRange(bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    ''' <summary>A grid view whose columns sit under bands; the rows are shown as in a GridView.</summary>
    Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
        Public ReadOnly Property Bands As New GridBandCollection()
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView
    End Class

End Namespace
