' Stand-in for the DevExpress grid views (DevExpress.XtraGrid.Views.Base, not available here).
' A ColumnView holds the rows of its grid's DataSource: the list's rows that pass the filters,
' in sort order. A row handle is a row's place in that order (a group row's handle is negative);
' the focused row and the selected rows are kept here and shown by the grid's DataGridView.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    ''' <summary>Asks whether the list row ListSourceRow is shown: set Visible and Handled.</summary>
    Public Class RowFilterEventArgs
        Inherits EventArgs
        Public Sub New(listSourceRow As Integer, visible As Boolean)
            Me.ListSourceRow = listSourceRow
            Me.Visible = visible
        End Sub
        Public ReadOnly Property ListSourceRow As Integer
        Public Property Visible As Boolean
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub RowFilterEventHandler(sender As Object, e As RowFilterEventArgs)

    ''' <summary>A cell about to be painted: set Appearance, move Cell.CellValueRect, or paint it
    ''' yourself on Graphics/Cache and set Handled.</summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(cache As DevExpress.Utils.Drawing.GraphicsCache, rowHandle As Integer, column As GridColumn,
                       bounds As Rectangle, appearance As DevExpress.Utils.AppearanceObject, cellValue As Object, displayText As String)
            Me.Cache = cache
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Bounds = bounds
            Me.Appearance = appearance
            Me.CellValue = cellValue
            Me.DisplayText = displayText
            Me.Cell = New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo(column, rowHandle, bounds)
        End Sub
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Graphics As Graphics
            Get
                Return Cache.Graphics
            End Get
        End Property
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public ReadOnly Property Cell As Object
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)

    Public Class OptionsBehavior
        Public Property AllowAddRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowDeleteRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowIncrementalSearch As Boolean
        Public Property AutoExpandAllGroups As Boolean
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' An Integer in this stub, where DevExpress types this property with its EditorShowMode
        ''' enumeration.
        ''' </summary>
        Public Property EditorShowMode As Integer
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    Public Class OptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property InvertSelection As Boolean
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode
    End Class

    Public Class OptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property AllowFindPanel As Boolean = True
        Public Property FindNullPrompt As String = ""
        Public Property ShowCloseButton As Boolean = True
    End Class

    Public Class OptionsPrint
        Public Property ShowPrintExportProgress As Boolean = True
        Public Property AutoWidth As Boolean = True
        Public Property PrintHeader As Boolean = True
    End Class

    Public Class OptionsLayoutBase
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
    End Class

    Public Class OptionsClipboard
        Public Property AllowCopy As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property CopyColumnHeaders As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ClipboardMode As DevExpress.Export.ClipboardMode
    End Class

    ''' <summary>A view: the presentation of a grid's data, with its layout kept in XML.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Private _updateLevel As Integer

        Public Property Name As String = ""
        Public Property ViewCaption As String = ""
        Public Property Tag As Object
        Public ReadOnly Property OptionsLayout As New OptionsLayoutBase()

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event DataSourceChanged As EventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler

        ''' <summary>The grid that shows this view.</summary>
        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing Then
                    If Not value.ViewCollection.Contains(Me) Then value.ViewCollection.Add(Me)
                    If value.MainView Is Nothing Then value.MainView = Me
                End If
                OnGridControlChanged()
            End Set
        End Property

        ''' <summary>Forgets a grid that is being disposed.</summary>
        Friend Sub DetachGrid()
            _grid = Nothing
        End Sub

        Protected Overridable Sub OnGridControlChanged()
        End Sub

        ''' <summary>True when this view is the one its grid shows.</summary>
        Public ReadOnly Property IsShown As Boolean
            Get
                Return _grid IsNot Nothing AndAlso _grid.MainView Is Me
            End Get
        End Property

        Friend ReadOnly Property UpdateLevel As Integer
            Get
                Return _updateLevel
            End Get
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _updateLevel += 1
        End Sub

        Public Sub EndUpdate()
            If _updateLevel > 0 Then _updateLevel -= 1
            If _updateLevel = 0 Then OnEndUpdate()
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        Protected Overridable Sub OnEndUpdate()
            LayoutChanged()
        End Sub

        ''' <summary>Shows the view again after its columns or options changed.</summary>
        Public Overridable Sub LayoutChanged()
            If _updateLevel = 0 AndAlso IsShown Then _grid.RequestRefresh()
        End Sub

        Public Overridable Sub RefreshData()
            LayoutChanged()
        End Sub

        ''' <summary>The list the view shows (a DataView for a DataTable).</summary>
        Public Overridable ReadOnly Property DataSource As Object
            Get
                Return Nothing
            End Get
        End Property

        Friend Overridable Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' This stub copies only Name, ViewCaption and OptionsLayout.StoreAllOptions and ignores
        ''' copyEvents, whereas the DevExpress Assign also copies the source view's other options
        ''' and appearances, and its event handlers when copyEvents is True.
        ''' </summary>
        Public Overridable Sub Assign(v As BaseView, copyEvents As Boolean)
            If v Is Nothing Then Return
            Name = v.Name
            ViewCaption = v.ViewCaption
            OptionsLayout.StoreAllOptions = v.OptionsLayout.StoreAllOptions
        End Sub

#Region "Layout"
        ''' <summary>Writes the view's layout as this stand-in's own XML.</summary>
        Public Overridable Sub SaveLayoutToStream(stream As IO.Stream)
            Dim doc As New XDocument(SaveLayoutCore())
            Dim settings As New System.Xml.XmlWriterSettings With {.Indent = True, .CloseOutput = False}
            Using w = System.Xml.XmlWriter.Create(stream, settings)
                doc.Save(w)
            End Using
        End Sub

        ''' <summary>
        ''' The options argument is ignored in this stub, so every call writes the same layout; in
        ''' DevExpress the options choose which settings are stored.
        ''' </summary>
        Public Sub SaveLayoutToStream(stream As IO.Stream, options As Object)
            SaveLayoutToStream(stream)
        End Sub

        Public Sub SaveLayoutToXml(path As String)
            Using fs = IO.File.Create(path)
                SaveLayoutToStream(fs)
            End Using
        End Sub

        ''' <summary>
        ''' As with the stream overload, options is ignored here, unlike DevExpress, where it limits
        ''' what is written to the file.
        ''' </summary>
        Public Sub SaveLayoutToXml(path As String, options As Object)
            SaveLayoutToXml(path)
        End Sub

        ''' <summary>Reads a layout written by SaveLayoutToStream. Anything else is ignored.</summary>
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
            RestoreLayoutFromStream(stream, Nothing)
        End Sub

        Public Sub RestoreLayoutFromStream(stream As IO.Stream, options As DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid)
            Dim root As XElement = Nothing
            Try
                root = XDocument.Load(stream).Root
            Catch ex As Exception
                Return
            End Try
            If root Is Nothing OrElse root.Name.LocalName <> LayoutRootName Then Return
            RestoreLayoutCore(root, If(options, New DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid()))
        End Sub

        Public Sub RestoreLayoutFromXml(path As String)
            RestoreLayoutFromXml(path, Nothing)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String, options As DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid)
            If Not IO.File.Exists(path) Then Return
            Using fs = IO.File.OpenRead(path)
                RestoreLayoutFromStream(fs, options)
            End Using
        End Sub

        Friend Const LayoutRootName As String = "GridViewLayout"

        Protected Overridable Function SaveLayoutCore() As XElement
            Return New XElement(LayoutRootName, New XAttribute("Name", Name))
        End Function

        Protected Overridable Sub RestoreLayoutCore(root As XElement, options As DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid)
        End Sub
#End Region

#Region "Events raised by the grid when the user acts"
        Friend Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Friend Sub RaiseMouseDown(e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub
        Friend Sub RaiseMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
        Friend Sub RaiseMouseMove(e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub
        Friend Sub RaiseKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
        Friend Sub RaiseGotFocus()
            RaiseEvent GotFocus(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseLostFocus()
            RaiseEvent LostFocus(Me, EventArgs.Empty)
        End Sub
#End Region
    End Class

    Public Class ViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class OptionsColumnLayout
        Public Property AddNewColumns As Boolean = True
        Public Property RemoveOldColumns As Boolean = True
        Public Property StoreAllOptions As Boolean
    End Class

    ''' <summary>How a saved layout is restored.</summary>
    Public Class OptionsLayoutGrid
        Inherits DevExpress.XtraGrid.Views.Base.OptionsLayoutBase
        Public ReadOnly Property Columns As New OptionsColumnLayout()
    End Class

End Namespace
