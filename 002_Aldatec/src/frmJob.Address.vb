' Fills the job form's address lookups (streets, corner street, street types, suburbs and states)
' from the reference data layer and keeps them consistent as the user moves between fields.
' Leaving the street field narrows the suburb list to that street. Leaving the suburb field
' narrows the street list to that suburb. Either way, the street types are then reloaded for the
' current street and suburb pair. The corner street only reloads its own street-type list and
' reuses the main suburb. LoadStreets ends by calling GetState, so states load whenever streets
' load. The suburb lists are filled with the _AddingMRUItem handler detached, and that handler
' cancels every item the MRU edit tries to add on its own.
#Region "Imports"

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Aldatec.Library.Errors
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Extensions
Imports Allocate365.Library.Settings
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

#End Region

Partial Public Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Methods used by cboStreet and cboStreet1"
    ''' <summary>
    ''' Lets the user type a street that is not in the list: the trimmed text goes into column 0 of
    ''' a new row at index 0 of the bound DataTable, and Handled is set so the lookup accepts it. A
    ''' sender that is not a LookUpEdit, blank or whitespace-only text, or a data source that is not
    ''' a DataTable returns with Handled left unset. Because cboStreet1 is bound to a copy, a street
    ''' added in one lookup does not appear in the other.
    ''' </summary>
    Private Sub ProcessNewValue(sender As Object, e As ProcessNewValueEventArgs) Handles cboStreet.ProcessNewValue, cboStreet1.ProcessNewValue
        Dim _cbo As LookUpEdit = TryCast(sender, LookUpEdit)
        If _cbo Is Nothing _
        OrElse e.DisplayValue Is Nothing _
        OrElse e.DisplayValue.ToString().Trim().Length = 0 Then Return
        Dim table As DataTable = TryCast(_cbo.Properties.DataSource, DataTable)
        If table IsNot Nothing Then
            Dim _newDataRow As DataRow = table.NewRow()
            _newDataRow(0) = e.DisplayValue.ToString().Trim()
            ' Only column 0 is filled, so the new value shows only where that column is the
            ' display member; inserting at 0 puts it at the top of the dropdown.
            table.Rows.InsertAt(_newDataRow, 0)
            e.Handled = True
        End If
    End Sub

    Private Sub LoadStreets()
        Try
            ' When called from a worker thread, the method re-runs itself on the UI thread through
            ' Invoke, because control properties may only be set there.
            If Me.InvokeRequired Then
                Me.Invoke(New Action(AddressOf Me.LoadStreets))
            Else
                Dim ds As DataSet = UBDRefExtended.SelectAllStreets()
                cboStreet.Properties.DataSource = ds.Tables(0)
                cboStreet.Properties.DisplayMember = "StreetName"
                cboStreet.Properties.ValueMember = "StreetName"
                cboStreet.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
                cboStreet.Properties.ShowHeader = False
                cboStreet.Properties.NullText = ""
                ' Copy gives the corner-street lookup its own rows, so insertions from
                ' ProcessNewValue or later rebinding of cboStreet do not change this list.
                cboStreet1.Properties.DataSource = ds.Tables(0).Copy
                cboStreet1.Properties.DisplayMember = "StreetName"
                cboStreet1.Properties.ValueMember = "StreetName"
                cboStreet1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
                cboStreet1.Properties.ShowHeader = False
                cboStreet1.Properties.NullText = ""
                ' Runs only on the UI-thread branch, so states are bound on the same thread and
                ' straight after the streets.
                GetState()
            End If

        Catch ex As Exception
            LogError.Write("System error loading street source.", "Streets were not loaded and you will not be able to select a street.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub GetState()
        Try
            Dim _ds As DataSet = State.SelectAllState()
            Dim _dt As DataTable
            _dt = _ds.Tables(0)
            cboState.Properties.DataSource = _dt
            cboState.Properties.ValueMember = "StateID"
            cboState.Properties.DisplayMember = "StateCode"
            ' A default state is preselected only when adding a job; in any other mode EditValue
            ' is left as it was, and a missing default leaves it unset.
            If m_operationType = Operation.Add Then
                Dim _defaultstate As Library.DAL.State
                _defaultstate = StateExtended.DefaultState
                If _defaultstate Is Nothing = False Then
                    cboState.EditValue = _defaultstate.StateID
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error loading states.", "States were not loaded and you will not be able to select a state.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the first matching reference for the street and suburb into the given text box,
    ''' always querying with the street type "St". Null or empty inputs become empty strings before
    ''' the query. The text is Page, a space, then the trimmed Loc1 and Loc2 joined; for example,
    ''' Page "45", Loc1 "C " and Loc2 "7" give "45 C7". With no rows, the text box keeps its current
    ''' text.
    ''' </summary>
    Private Sub GetUBDRef(istreetName As String, iSuburb As String, UBDTextBox As TextEdit)
        Dim streetName As String = String.Empty
        Dim Suburb As String = String.Empty
        If String.IsNullOrEmpty(istreetName) = False Then
            streetName = istreetName
        End If
        If String.IsNullOrEmpty(iSuburb) = False Then
            Suburb = iSuburb
        End If

        Using _ds As DataSet = UBDRefExtended.SelectUBDRefByVars(streetName, Suburb, "St")
            If _ds IsNot Nothing AndAlso _ds.Tables(0).Rows.Count > 0 Then
                Dim _row As DataRow = _ds.Tables(0).Rows(0)
                Dim page As String = _row("Page")
                Dim col1 As String = _row("Loc1").ToString.Trim()
                Dim col2 As String = _row("Loc2").ToString.Trim()
                UBDTextBox.Text = page & " " & col1 & col2

            End If
        End Using

    End Sub


    ''' <summary>
    ''' Rebinds a street-type lookup to the types known for a street in a suburb. The current text
    ''' is read before the data source is replaced and written back afterwards, so a value the user
    ''' already chose survives even if the new list lacks it. With empty text, the first row is
    ''' selected; for example, returned rows "RD " and "ST" select "RD". When the query returns
    ''' nothing, a one-row table holding "ST" is bound, so the list is never empty. A Nothing street
    ''' name or suburb throws on Trim, and the Catch logs that error.
    ''' </summary>
    Private Sub LoadStreetTypesBasedOnStreetSuburb(StreetType As LookUpEdit, StreetName As String, Suburb As String)
        Try
            Dim text As String

            text = StreetType.Text
            Using _ds As DataSet = UBDRefExtended.SelectAllStreetTypeBySuburbAndStreet(StreetName.Trim, Suburb.Trim)
                If _ds IsNot Nothing AndAlso _ds.Tables(0).Rows.Count > 0 Then
                    StreetType.Properties.DataSource = _ds.Tables(0)
                    StreetType.Properties.DisplayMember = "StreetType"
                    StreetType.Properties.ValueMember = "StreetType"
                    If text.Length > 0 Then
                        StreetType.EditValue = text
                    Else
                        StreetType.EditValue = _ds.Tables(0).Rows(0)(0).ToString.Trim
                    End If
                Else
                    Dim _dt As New DataTable
                    _dt.Columns.Add(New DataColumn("StreetType", GetType(String)))
                    Dim _row1 As DataRow
                    _row1 = _dt.NewRow
                    _row1.Item(0) = "ST"
                    _dt.Rows.Add(_row1)
                    StreetType.Properties.DataSource = _dt
                    StreetType.Properties.DisplayMember = "StreetType"
                    StreetType.Properties.ValueMember = "StreetType"
                    If text.Length > 0 Then
                        StreetType.EditValue = text
                    Else
                        StreetType.EditValue = _dt.Rows(0)(0).ToString.Trim
                    End If
                End If
            End Using
        Catch ex As Exception
            LogError.Write("System error loading street type source.", "Street types were not loaded and you will not be able to select a street type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


    ''' <summary>
    ''' Refills the shared street-type list in place: an existing DataTable bound to cboStreetType
    ''' is cleared and reused, so that control keeps the same table object. A new table is made only
    ''' when none is bound. cboStreetType1 gets a fresh copy on every call. When the query returns
    ''' Nothing, both lookups end up bound to an empty table.
    ''' </summary>
    Private Sub LoadStreetTypes()
        Try
            Dim _dt As DataTable = TryCast(cboStreetType.Properties.DataSource, DataTable)
            If _dt Is Nothing Then
                _dt = CreateStreetTypeDataTable()
                If _dt Is Nothing Then Return
            End If

            _dt.Rows.Clear()

            Using _ds As DataSet = UBDRefExtended.SelectAllStreetTypes()
                If _ds IsNot Nothing Then
                    For Each row As DataRow In _ds.Tables(0).Rows
                        Dim newRow As DataRow = _dt.NewRow
                        newRow("StreetType") = row("StreetType").ToString.Trim
                        _dt.Rows.Add(newRow)
                    Next
                End If
            End Using

            ' Display and value members are both the street type, so EditValue holds the same
            ' trimmed text the user sees.
            cboStreetType.Properties.DisplayMember = "StreetType"
            cboStreetType.Properties.ValueMember = "StreetType"
            cboStreetType.Properties.DataSource = _dt

            cboStreetType1.Properties.DisplayMember = "StreetType"
            cboStreetType1.Properties.ValueMember = "StreetType"
            cboStreetType1.Properties.DataSource = _dt.Copy

        Catch ex As Exception
            LogError.Write("System error loading street types.", "Street types were not loaded and you will not be able to select a street type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the suburb MRU list from all suburbs. _AddingMRUItem is detached first so it cannot
    ''' cancel the items added here, and the Finally block reattaches it even when loading fails.
    ''' </summary>
    Private Sub LoadSuburbs()
        Try
            RemoveHandler cboSuburb.AddingMRUItem, AddressOf Me._AddingMRUItem

            Using _streetnames As DataSet = UBDRefExtended.CreateSuburbDataSet()
                If _streetnames IsNot Nothing AndAlso _streetnames.Tables.Count > 0 Then
                    Dim CName As String
                    CName = "Suburb"
                    cboSuburb.Properties.BeginUpdate()
                    cboSuburb.Properties.Items.Clear()
                    ' Rows are added from last to first; an empty table adds nothing and leaves
                    ' the list cleared.
                    For n As Integer = _streetnames.Tables(0).Rows.Count - 1 To 0 Step -1
                        cboSuburb.Properties.Items.Add(_streetnames.Tables(0).Rows(n)(CName))
                    Next
                    cboSuburb.Properties.EndUpdate()
                End If
            End Using
        Catch ex As Exception
            LogError.Write("System error loading suburb source.", "Suburbs were not loaded and you will not be able to select a suburb.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            AddHandler cboSuburb.AddingMRUItem, AddressOf Me._AddingMRUItem
        End Try
    End Sub

    ''' <summary>
    ''' Builds the empty one-column table whose "StreetType" column matches the display and value
    ''' members used above. It returns Nothing after logging a failure, and LoadStreetTypes checks
    ''' for that before using it.
    ''' </summary>
    Private Function CreateStreetTypeDataTable() As DataTable
        Try
            Dim _dt As New DataTable
            Dim _column As New DataColumn("StreetType", GetType(String))
            _dt.Columns.Add(_column)
            Return _dt
        Catch ex As Exception
            LogError.Write("System error creating street type data source.", "Street types were not loaded and you will not be able to select a street type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return Nothing
        End Try
    End Function
#End Region

#Region "Control Events"

    ''' <summary>
    ''' Attached to the suburb MRU edit; cancelling every automatic addition means its list changes
    ''' only through the loaders, which detach this handler while they fill it.
    ''' </summary>
    Private Sub _AddingMRUItem(sender As Object, e As AddingMRUItemEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The corner address and corner street-type layout items are shown only while the corner box
    ''' is checked.
    ''' </summary>
    Private Sub checkCorner_CheckedChanged(sender As Object, e As EventArgs) Handles checkCorner.CheckedChanged
        If checkCorner.Checked = True Then
            loCorAdd.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            loCorType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            loCorAdd.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            loCorType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    Private Sub txtStreetNo_Leave(sender As Object, e As EventArgs) Handles txtStreetNo.Leave
    End Sub

    ''' <summary>
    ''' Suburbs are rebound before the street types because LoadStreetTypesBasedOnStreetSuburb reads
    ''' cboSuburb.Text, which bindSuburbByStreet may have just set to the only matching suburb. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub cboStreet_Leave(sender As Object, e As EventArgs) Handles cboStreet.Leave
        Try
            If cboStreet.Text.Trim.Length > 0 Then
                bindSuburbByStreet(cboStreet.Text, cboSuburb)
                LoadStreetTypesBasedOnStreetSuburb(cboStreetType, cboStreet.Text.Trim, cboSuburb.Text.Trim)
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The corner street has no suburb of its own; its street types are filtered by the main
    ''' suburb, and the suburb list is not rebound.
    ''' </summary>
    Private Sub cboCornerStreetName_Leave(sender As Object, e As EventArgs) Handles cboStreet1.Leave
        Try
            If cboStreet1.Text.Trim.Length > 0 Then
                LoadStreetTypesBasedOnStreetSuburb(cboStreetType1, cboStreet1.Text.Trim, cboSuburb.Text.Trim)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' cboStreet is a LookUpEdit, so this call resolves to the LookUpEdit overload of
    ''' bindStreetBySuburb. Street types are then reloaded with whatever street text remains after
    ''' rebinding.
    ''' </summary>
    Private Sub MruEditSuburb_Leave(sender As Object, e As EventArgs) Handles cboSuburb.Leave
        Try

            If cboSuburb.Text.Trim.Length > 0 Then
                bindStreetBySuburb(cboSuburb.Text, cboStreet)
                LoadStreetTypesBasedOnStreetSuburb(cboStreetType, cboStreet.Text.Trim, cboSuburb.Text.Trim)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The same number field holds either a lot number or a street number; only its label changes.
    ''' </summary>
    Private Sub checkLot_CheckedChanged(sender As Object, e As EventArgs) Handles checkLot.CheckedChanged
        If checkLot.Checked = True Then
            loAddNo.Text = "Lot No:"
        Else
            loAddNo.Text = "Str No:"
        End If
    End Sub
#End Region

#Region "Datasource Methods"

    ''' <summary>
    ''' Replaces the suburb items with the suburbs that have the given street. The cancelling
    ''' handler is detached for the fill and reattached in Finally. When exactly one suburb matches,
    ''' it is selected, so a street found in a single suburb fills that suburb in for the user.
    ''' </summary>
    Private Sub bindSuburbByStreet(streetName As String, MRUControl As MRUEdit)

        Using _suburbs As DataSet = UBDRefExtended.CreateSuburbByStreetNameDataSet(streetName)
            If _suburbs IsNot Nothing AndAlso _suburbs.Tables.Count > 0 Then
                RemoveHandler MRUControl.AddingMRUItem, AddressOf Me._AddingMRUItem
                Try
                    MRUControl.Properties.BeginUpdate()
                    MRUControl.Properties.Items.Clear()

                    'MRU Control
                    For Each _row As DataRow In _suburbs.Tables(0).Rows
                        MRUControl.Properties.Items.Add(_row.Item("Suburb"))
                    Next
                    MRUControl.Properties.EndUpdate()
                Catch ex As Exception
                Finally
                    AddHandler MRUControl.AddingMRUItem, AddressOf Me._AddingMRUItem
                End Try

                If MRUControl.Properties.Items.Count = 1 Then
                    MRUControl.EditValue = MRUControl.Properties.Items(0).ToString()
                End If
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Rebinds a street lookup to the streets of one suburb. This replaces the table that
    ''' ProcessNewValue inserts into, so streets typed in earlier are dropped and the list covers
    ''' only that suburb. A Nothing result leaves the old binding in place.
    ''' </summary>
    Private Sub bindStreetBySuburb(suburb As String, cbo As LookUpEdit)
        Dim _streets As DataSet = UBDRefExtended.CreateStreetBySuburbNameDataSet(suburb)
        If _streets IsNot Nothing Then
            cbo.Properties.DataSource = _streets.Tables(0)
            cbo.Properties.DisplayMember = "StreetName"
            cbo.Properties.ValueMember = "StreetName"
            cbo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End If
    End Sub

    ''' <summary>
    ''' MRU overload of the suburb-to-street binding. Items are cleared and refilled, with rows
    ''' taken from the last to the first. When exactly one street results, it is written to Text
    ''' rather than EditValue. Exceptions during the fill are ignored, and the single-item check
    ''' still runs afterwards.
    ''' </summary>
    Private Sub bindStreetBySuburb(suburb As String, MRUControl As MRUEdit)

        Using _streets As DataSet = UBDRefExtended.CreateStreetBySuburbNameDataSet(suburb)
            If _streets IsNot Nothing AndAlso _streets.Tables.Count > 0 Then
                Try
                    MRUControl.Properties.BeginUpdate()
                    MRUControl.Properties.Items.Clear()
                    If TypeOf _streets Is ICollection Then
                        MRUControl.Properties.Items.AddRange(CType(_streets, ICollection))
                    Else
                        For n As Integer = _streets.Tables(0).Rows.Count - 1 To 0 Step -1
                            MRUControl.Properties.Items.Add(_streets.Tables(0).Rows(n)("StreetName"))
                        Next
                    End If
                    MRUControl.Properties.EndUpdate()
                Catch ex As Exception
                End Try

                If MRUControl.Properties.Items.Count = 1 Then
                    MRUControl.Text = MRUControl.Properties.Items(0).ToString()
                End If
            End If
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Disposes the designer components container only on an explicit dispose, then lets the base
    ''' form release its own resources.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
