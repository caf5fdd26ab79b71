Imports System
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Linq
Imports DevExpress
Imports DevExpress.XtraEditors
Imports Aldatec.Library.Errors
Imports Aldatec.Library

Namespace UI

    Public Class GridDevExController

        'declarations
        Private m_GridDevExControl As DevExpress.XtraGrid.GridControl
        Private m_DataSetType As AldatecMain.JobDataSetType
        Private m_CurrentRows As List(Of Object())
        ''' <summary>
        ''' Filter type last passed to ApplyFilterByType; until then it holds the enum's zero value,
        ''' and CurrentFilter reports it in readable form.
        ''' </summary>
        Private m_CurrentFilter As FilterType
        ''' <summary>
        ''' Backing array for DataSetFilters; DataSetFilter reads and writes only its first slot.
        ''' </summary>
        Private m_DSFilters As Object()

        'copy of data table
        Private m_dataTable As DataTable = New DataTable()

        'persistance
#Region "Persistance"

        ''' <summary>
        ''' Turns the enum name into display text through PrepareString, so a value named
        ''' All_Jobs_By_Status comes back as "All Jobs By Status".
        ''' </summary>
        Public ReadOnly Property CurrentFilter() As String
            Get
                Return PrepareString(m_CurrentFilter.ToString())
            End Get
        End Property

        ''' <summary>
        ''' Returns a new array one element shorter, with the same element type as source; the
        ''' original array is left as it was.
        ''' </summary>
        Public Shared Function RemoveAt(source As Array, index As Integer) As Array

            If source Is Nothing Then Throw New ArgumentNullException("source")
            If (index < 0) OrElse (index >= source.Length) Then
                Throw New ArgumentOutOfRangeException("index", index, "index is outside the bounds of source array")
            End If
            ' Array.CreateInstance with the source element type keeps the result strongly typed,
            ' so a String() input gives back a String() rather than an Object().
            Dim dest As Array = Array.CreateInstance(source.GetType().GetElementType(), source.Length - 1)
            Array.Copy(source, 0, dest, 0, index)
            ' The second copy shifts the tail left by one: for length 5 and index 2, elements 3
            ' and 4 land at positions 2 and 3 of the 4-element result.
            Array.Copy(source, index + 1, dest, index, source.Length - index - 1)

            Return dest

        End Function

        ''' <summary>
        ''' Lists the SearchColumns names as display text, which is the form Search expects back in
        ''' its column argument.
        ''' </summary>
        Public Shared ReadOnly Property GridColumns() As String()
            Get
                Dim _retList As List(Of String) = System.Enum.GetNames(GetType(SearchColumns)).ToList()
                Dim _retListPrepared As New List(Of String)
                For Each id As String In _retList

                    ' A name like _Job_Number becomes "Job Number"; Search reverses this by adding
                    ' a leading underscore and turning spaces back into underscores.
                    _retListPrepared.Add(PrepareString(id))

                Next id

                Dim _ret As String() = _retListPrepared.ToArray()
                _retListPrepared = Nothing
                _retList = Nothing

                Return _ret
            End Get
        End Property

        Public Shared ReadOnly Property FilterTypes() As String()

            Get

                ' Raw enum names, with their underscores kept and PrepareString not applied.
                Dim _ret As String() = System.Enum.GetNames(GetType(FilterType))

                Return _ret

            End Get

        End Property

        Public Property DataSetFilters() As Object()
            Get
                Return m_DSFilters
            End Get
            Set(ByVal value As Object())
                m_DSFilters = value
            End Set
        End Property

        ''' <summary>
        ''' Single-value view of DataSetFilters: the getter gives the first element, or Nothing when
        ''' the array is Nothing or empty.
        ''' </summary>
        Public Property DataSetFilter() As Object
            Get
                If Not DataSetFilters Is Nothing Then

                    If DataSetFilters.Length > 0 Then

                        Return DataSetFilters(0)

                    End If

                End If

                Return Nothing

            End Get

            Set(ByVal value As Object)

                ' Setting replaces the whole array with a one-element array, so any other filters
                ' held in DataSetFilters are dropped.
                DataSetFilters = New Object() {value}

            End Set

        End Property

        ''' <summary>
        ''' Shorthand that always restores the full row set before filtering.
        ''' </summary>
        Public Sub ApplyFilterByType(ByVal type As FilterType, ByVal id As Integer)

            ApplyFilterByType(type, id, True)

        End Sub

        ''' <summary>
        ''' The restoreRows flag decides whether filtering starts from the snapshot or from whatever
        ''' rows are already shown. Passing False lets a second filter narrow the result of an
        ''' earlier one.
        ''' </summary>
        Public Sub ApplyFilterByType(ByVal type As FilterType, ByVal id As Integer, ByVal restoreRows As Boolean)

            Try

                'restore rows?
                If restoreRows Then

                    'first restore rows
                    Me.RestoreRows()

                End If


                'what do we filter by 
                Select Case type

                    ' All_Jobs only restores rows, so after RestoreRows the grid shows the whole
                    ' snapshot.
                    Case FilterType.All_Jobs

                        'nothing to filter

                    Case FilterType.All_Jobs_By_Status

                        'BY STATUS
                        FilterAllJobs_ByStatus(Me.GridControl, id)

                    Case FilterType.All_Jobs_By_Priority

                        'BY PRIORITY
                        FilterAllJobs_ByPriority(Me.GridControl, id)

                    ' Any other FilterType value leaves the rows untouched, yet it is still stored
                    ' as the current filter below.
                    Case FilterType.All_Jobs_By_Job_Type

                        'BY JOB TYPE
                        FilterAllJobs_ByType(Me.GridControl, id)

                End Select

                'set current filter type
                Me.m_CurrentFilter = type

            Catch ex As Exception

                'error
                LogError.Write(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Drops one leading underscore, then turns every remaining underscore into a space, for
        ''' example "_All_Jobs" gives "All Jobs".
        ''' </summary>
        Public Shared Function PrepareString(ByVal inString As String) As String

            If inString.StartsWith("_") Then

                inString = inString.Substring(1)

            End If

            Return inString.Replace("_", " ")

        End Function

#End Region

#Region "constructors"

        ''' <summary>
        ''' The snapshot is taken here, so the grid's DataSource should already be bound when the
        ''' controller is built. Otherwise RestoreRows later rebinds an empty table. With a Nothing
        ''' grid no reference is kept, and RestoreRows does nothing.
        ''' </summary>
        Public Sub New(ByVal grid As DevExpress.XtraGrid.GridControl)

            If Not grid Is Nothing Then
                'set references
                Me.m_GridDevExControl = grid

                'get snapshot of current data source
                GetRowSnapShot()
            End If

        End Sub

#End Region

#Region "properties"

        Public Property DataSetType() As AldatecMain.JobDataSetType
            Get
                Return Me.m_DataSetType
            End Get
            Set(ByVal value As AldatecMain.JobDataSetType)
                Me.m_DataSetType = value
            End Set
        End Property

        Public ReadOnly Property GridControl() As DevExpress.XtraGrid.GridControl
            Get
                Return Me.m_GridDevExControl
            End Get
        End Property

        'snapshot of current rows in the grid
        Public Sub GetRowSnapShot()

            ' Only a DataTable data source is copied. For any other source the previous snapshot
            ' is kept, which at first is the empty table created with the field.
            Try

                Dim dt As DataTable = TryCast(m_GridDevExControl.DataSource, DataTable)
                If dt IsNot Nothing Then
                    'NOTE: will only work for a datasource of datatype

                    'first clear rows
                    m_dataTable.Rows.Clear()

                    'snapshot
                    m_dataTable = dt.Copy()
                End If

            Catch ex As Exception

                'trace
                LogError.Write(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Rebinds the grid to a fresh copy of the snapshot. Because a copy is handed out each
        ''' time, filters and searches can delete from the bound table without ever touching the
        ''' snapshot.
        ''' </summary>
        Public Sub RestoreRows()

            Try

                If Not Me.m_GridDevExControl Is Nothing Then

                    If Not Me.m_dataTable Is Nothing Then

                        Dim dt As DataTable = TryCast(m_GridDevExControl.DataSource, DataTable)
                        If dt IsNot Nothing Then

                            'first clear rows
                            dt.Rows.Clear()

                            'snapshot
                            dt = Me.m_dataTable.Copy()
                            ' Assigning a new table rather than refilling the old one makes the
                            ' grid rebind. The snapshot then survives for the next restore.
                            m_GridDevExControl.DataSource = dt

                        End If

                    End If

                End If

            Catch ex As Exception

                'trace
                LogError.Write(ex)

            End Try

        End Sub


#End Region

#Region "filtering"


        'FILTER BY ...
        Private Sub FilterAllJobs_ByStatus(ByVal gc As DevExpress.XtraGrid.GridControl, ByVal id As Integer)

            ' Keeps only rows whose StatusCode matches the status found by id, ignoring case.
            ' Every other row is selected and then deleted through the view.
            Try

                'get reference
                Dim _gridView As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

                ' Exits without changes when the main view is not a GridView or the id resolves to
                ' no status, so the full restored set stays visible.
                If _gridView Is Nothing Then Exit Sub

                Dim _status As Library.JobStatus = Library.JobStatus.GetObject(id)
                If _status Is Nothing Then Exit Sub

                ' The row count is read once before any deletion, so indexes stay valid while rows
                ' are only being selected.
                Dim _rowCount As Integer = _gridView.DataRowCount
                _gridView.ClearSelection()
                ' BeginSelection and EndSelection bracket the loop, so the view handles the
                ' selection changes together when EndSelection is called.
                _gridView.BeginSelection()

                'loop through rows 
                Dim _rowValue As Object

                For _indx As Integer = 0 To _rowCount - 1

                    _rowValue = _gridView.GetRowCellValue(_indx, "StatusCode")

                    ' Rows with a missing or empty code are selected too, so they are removed
                    ' along with the rows that don't match.
                    If Not _rowValue Is Nothing AndAlso Not String.IsNullOrEmpty(_rowValue.ToString()) Then

                        'check
                        If Not _rowValue.ToString().ToUpper().Equals(_status.StatusCode.ToUpper()) Then
                            _gridView.SelectRow(_indx)
                        End If

                    Else

                        _gridView.SelectRow(_indx)

                    End If

                Next


                _gridView.EndSelection()
                ' Deletes the rows selected above from the grid's data in one call, leaving only
                ' the matching rows.
                _gridView.DeleteSelectedRows()

            Catch ex As Exception

                'trace
                LogError.Write(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Same select-then-delete pattern as the status filter, matched on the PriorityDescription
        ''' column against the priority found by id.
        ''' </summary>
        Private Sub FilterAllJobs_ByPriority(ByVal gc As DevExpress.XtraGrid.GridControl, ByVal id As Integer)

            Try

                'get reference
                Dim _gridView As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

                If _gridView Is Nothing Then Exit Sub

                Dim _priority As Library.JobPriority = Library.JobPriority.GetObject(id)
                If _priority Is Nothing Then Exit Sub

                Dim _rowCount As Integer = _gridView.DataRowCount
                _gridView.ClearSelection()
                _gridView.BeginSelection()

                'loop through rows 
                Dim _rowValue As Object
                For _indx As Integer = 0 To _rowCount - 1

                    _rowValue = _gridView.GetRowCellValue(_indx, "PriorityDescription")

                    ' Empty or missing descriptions are selected for removal, just like
                    ' mismatches.
                    If Not _rowValue Is Nothing AndAlso Not String.IsNullOrEmpty(_rowValue.ToString()) Then

                        'check
                        If Not _rowValue.ToString().ToUpper().Equals(_priority.PriorityDescription.ToUpper()) Then
                            _gridView.SelectRow(_indx)
                        End If

                    Else

                        _gridView.SelectRow(_indx)

                    End If

                Next

                _gridView.EndSelection()
                _gridView.DeleteSelectedRows()

            Catch ex As Exception

                'trace
                LogError.Write(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Same pattern again, matched on the TypeCode column against the job type found by id,
        ''' ignoring case.
        ''' </summary>
        Private Sub FilterAllJobs_ByType(ByVal gc As DevExpress.XtraGrid.GridControl, ByVal id As Integer)

            Try

                'get reference
                Dim _gridView As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

                If _gridView Is Nothing Then Exit Sub

                Dim _jobType As Library.JobType = Library.JobType.GetObject(id)
                If _jobType Is Nothing Then Exit Sub

                Dim _rowCount As Integer = _gridView.DataRowCount
                _gridView.ClearSelection()
                _gridView.BeginSelection()

                'loop through rows 
                Dim _rowValue As Object
                For _indx As Integer = 0 To _rowCount - 1

                    _rowValue = _gridView.GetRowCellValue(_indx, "TypeCode")

                    ' Rows without a type code are dropped together with the rows that don't
                    ' match.
                    If Not _rowValue Is Nothing AndAlso Not String.IsNullOrEmpty(_rowValue.ToString()) Then

                        'check
                        If Not _rowValue.ToString().ToUpper().Equals(_jobType.TypeCode.ToUpper()) Then
                            _gridView.SelectRow(_indx)
                        End If

                    Else

                        _gridView.SelectRow(_indx)

                    End If

                Next

                _gridView.EndSelection()
                _gridView.DeleteSelectedRows()


            Catch ex As Exception

                'trace
                LogError.Write(ex)

            End Try

        End Sub

#End Region

#Region "searching"


        ''' <summary>
        ''' Restores the full row set, then deletes rows from the bound table that don't contain
        ''' value, ignoring case. Column takes the display form from GridColumns.
        ''' </summary>
        Public Sub Search(ByVal value As String, ByVal column As String)

            Try

                'ALWAYS restore the rows first
                RestoreRows()

                ' "Job Number" becomes "_Job_Number" before parsing. A name with no matching enum
                ' member throws here; the error is logged, and the grid keeps the full set
                ' RestoreRows just bound.
                Dim _searchColumn As SearchColumns = [Enum].Parse(GetType(SearchColumns), "_" + column.Replace(" ", "_"))

                'data source
                Dim dt As DataTable = TryCast(GridControl.DataSource, DataTable)
                If dt IsNot Nothing Then

                    ' dt.Select() returns a separate array of rows, so removing rows from dt.Rows
                    ' inside this loop does not disturb the iteration.
                    For Each row As DataRow In dt.Select()

                        'partial or exact?
                        If _searchColumn <> 0 Then

                            'specific column search
                            If Not row(column).ToString().ToLower().Contains(value.ToLower()) Then

                                'delete if not present
                                dt.Rows.Remove(row)

                            End If

                        Else

                            'all column search
                            Dim contains As Boolean = False

                            'any of the cells containg the value
                            For index = 0 To dt.Columns.Count - 1

                                'check if value at column cell level contains the string...then boolean flags it to stay for the next for loop
                                If Not row(index) Is Nothing Then

                                    ' A cell matches when its text contains value anywhere, so
                                    ' "12" matches "A123". One matching cell is enough to keep the
                                    ' row.
                                    If row(index).ToString().ToLower().Contains(value.ToLower()) Then

                                        contains = True

                                    End If

                                End If
                            Next


                            'if not in any row cell...remove row
                            If Not contains Then

                                ' Rows where no cell matched are removed from the bound table; the
                                ' snapshot copy is not affected.
                                dt.Rows.Remove(row)

                            End If

                        End If

                    Next

                End If


            Catch ex As Exception

                'write on trace
                LogError.Write(ex.Message + vbNewLine + ex.StackTrace)

            End Try

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Plain holder for one column's internal name, its display name and whether it is shown.
    ''' </summary>
    Public Class CustomBookingColumn

        'declarations
        Private m_columnName As String
        Private m_columnVisibleName As String
        Private m_isColumnVisible As Boolean

        'properties
        Public Property ColumnName As String
            Get
                Return m_columnName
            End Get
            Set(ByVal value As String)
                m_columnName = value
            End Set
        End Property

        Public Property ColumnVisibleName As String
            Get
                Return m_columnVisibleName
            End Get
            Set(ByVal value As String)
                m_columnVisibleName = value
            End Set
        End Property

        Public Property IsColumnVisible As Boolean
            Get
                Return Me.m_isColumnVisible
            End Get
            Set(ByVal value As Boolean)
                Me.m_isColumnVisible = value
            End Set
        End Property

        'constructor
        Public Sub New()

            Me.m_columnName = String.Empty
            Me.m_columnVisibleName = String.Empty
            Me.m_isColumnVisible = False

        End Sub

        ''' <summary>
        ''' Starts from the same defaults as the parameterless constructor, then assigns the
        ''' arguments through the properties.
        ''' </summary>
        Public Sub New(ByVal _columnName As String, ByVal _columnVisibleName As String, ByVal _isColumnVisible As Boolean)

            Me.m_columnName = String.Empty
            Me.m_columnVisibleName = String.Empty
            Me.m_isColumnVisible = False

            Me.ColumnName = _columnName
            Me.ColumnVisibleName = _columnVisibleName
            Me.IsColumnVisible = _isColumnVisible

        End Sub

    End Class


End Namespace
