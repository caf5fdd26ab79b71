' A user control that lists one supplier's contacts (labourers) in a DevExpress grid and offers
' bar-item commands to add, edit and delete them. Init binds the control to a supplier, loads its
' contacts through getSupplierContacts and enables commands according to the user's permissions.
' After an add or edit dialog closes with OK, getSupplierContacts is called again with that
' labourer's id, which merges the returned rows into the cached table and focuses that row.
' Deletes remove each row from the database and from the same cached table, so the grid stays
' bound to one DataTable throughout. The ShowWF and CloseWF properties only store delegates
' supplied by the host.
Imports Allocate365.Library
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports System.Drawing.Text
Imports System.Drawing
Imports DevExpress.XtraEditors.ItemSlider
Imports Aldatec.Library.ReportingDS
Imports Aldatec.Library.MetadataInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class ctrSupplierContacts
    ''' <summary>
    ''' Starts at 0, so calling Init(0) on a fresh control returns at once without loading anything.
    ''' </summary>
    Dim m_supplierID As Integer = 0
    Public Event AddAvailability(ByVal supplierId As Integer, ByVal SupplierContactID As Integer)
    ''' <summary>
    ''' The one table bound to griContacts. A full reload replaces it, a partial refresh updates it
    ''' in place, and deletes remove rows from it.
    ''' </summary>
    Dim mContacts As DataTable = Nothing
    Private _ShowF As ShowWFDelegate
    Private _closeWF As CloseWFDelegate
    Public Property ShowWF As ShowWFDelegate
        Get
            Return _ShowF
        End Get
        Set(value As ShowWFDelegate)
            _ShowF = value
        End Set
    End Property
    Public Property CloseWF As CloseWFDelegate
        Get
            Return _closeWF
        End Get
        Set(value As CloseWFDelegate)
            _closeWF = value
        End Set
    End Property
    Public Delegate Sub ShowWFDelegate(ByVal des As String)
    Public Delegate Sub CloseWFDelegate()
    ''' <summary>
    ''' The early return means a repeated call with the same supplier neither reloads nor re-applies
    ''' permissions. m_supplierID is set first because both the contacts query and the
    ''' Add-permission check in applyPermission read it. Calling Init for a new supplier after
    ''' SetReadOnly re-enables whatever applyPermission allows.
    ''' </summary>
    Public Sub Init(ByVal _supplierId As Integer)
        If (m_supplierID = _supplierId) Then Return
        m_supplierID = _supplierId
        getSupplierContacts(0)
        applyPermission()
        cmdPrintAllOperatorQRCode.Visibility = BarItemVisibility.Never
        cmdPrintOperatorQRCode.Visibility = BarItemVisibility.Never
    End Sub
    ''' <summary>
    ''' Turns off every editing entry point: grid editing and each add, delete and availability
    ''' command. cmdAddOperator, cmdDeleteOperator and bbiDeleteOperator are all reassigned by
    ''' applyPermission on a later Init.
    ''' </summary>
    Public Sub SetReadOnly()
        cmdAddOperator.Enabled = False
        vwContact.OptionsBehavior.Editable = False
        vwContact.OptionsBehavior.ReadOnly = True
        bbiDeleteOperator.Enabled = False
        bbiAddAvailability.Enabled = False
        cmdDeleteOperator.Enabled = False
    End Sub
#Region " ~ Constructors "
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region " ~ Methods & Functions "
    Private Sub applyPermission()
        ' Adding also needs a real supplier, so with m_supplierID = 0 the Add command stays
        ' disabled even for a permitted user.
        Me.cmdAddOperator.Enabled = Aldatec.Library.NewSecurity.Security.HasPermission("Labourer", "Add", GlobalApp.UsUserID) AndAlso m_supplierID > 0
        Me.cmdDeleteOperator.Enabled = Aldatec.Library.NewSecurity.Security.HasPermission("Labourer", "Delete", GlobalApp.UsUserID)
        Me.bbiMoveOperator.Enabled = Aldatec.Library.NewSecurity.Security.HasEditPermission("Labourer", 0)
        ' The popup delete item mirrors the toolbar delete, so both entry points agree.
        Me.bbiDeleteOperator.Enabled = Me.cmdDeleteOperator.Enabled
        Me.cmdPortfolio.Enabled = (Aldatec.Library.NewSecurity.Security.HasViewPermission("Portfolio", 0))
        Me.cmdEquipmentRegister.Enabled = (Aldatec.Library.NewSecurity.Security.HasViewPermission("EquipmentRegister", 0))
    End Sub
    ''' <summary>
    ''' LabourerID = 0 means a full reload that replaces mContacts. Any other id is passed to the
    ''' query, and the rows it returns are merged into mContacts by LabourerID. For example, after
    ''' labourer 42 is edited, Select("LabourerID=42") finds the cached row, every column is
    ''' overwritten, and the grid then focuses row 42.
    ''' </summary>
    Private Sub getSupplierContacts(ByVal LabourerID As Long)
        Try
            vwContact.BeginDataUpdate()
            Dim contacts As DataTable = SupplierExtended.SelectAllSuppliersContactsBySupplier(Me.m_supplierID, CInt(LabourerID))
            ' With no cached table yet, the returned table is used as-is even for a nonzero id.
            If Me.mContacts Is Nothing OrElse LabourerID = 0 Then
                Me.mContacts = contacts
            Else
                Dim drs(), dr As DataRow
                dr = Nothing
                drs = Nothing
                For Each r As DataRow In contacts.Rows
                    ' Only the first match is updated. The filter text is built from the row's own
                    ' LabourerID value.
                    drs = Me.mContacts.Select("LabourerID=" & r("LabourerID").ToString)
                    If drs.Length > 0 Then
                        For Each c As DataColumn In contacts.Columns
                            drs(0)(c.ColumnName) = r(c.ColumnName)
                        Next
                    Else
                        ' The new row takes mContacts' schema, so every column name in the
                        ' returned table must also exist there.
                        dr = Me.mContacts.NewRow
                        For Each c As DataColumn In contacts.Columns
                            dr(c.ColumnName) = r(c.ColumnName)
                        Next
                        Me.mContacts.Rows.Add(dr)
                    End If
                Next
                ' Commits the merge so updated and added rows are not left marked Modified or
                ' Added.
                Me.mContacts.AcceptChanges()
            End If
            Me.griContacts.DataSource = Me.mContacts
        Catch ex As Exception
            LogError.Write("System error loading supplier contacts.", "Loading supplier contacts was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            ' Runs even after an error, so each BeginDataUpdate is always paired with
            ' EndDataUpdate. LocateByValue returns a negative handle when the id is not shown, and
            ' focus then stays where it was.
            vwContact.EndDataUpdate()
            If LabourerID > 0 Then
                Dim rowHandle As Integer = vwContact.LocateByValue("LabourerID", LabourerID)
                If rowHandle >= 0 Then
                    vwContact.FocusedRowHandle = rowHandle
                    vwContact.MakeRowVisible(rowHandle)
                End If
            Else
                vwContact.MoveFirst()
            End If
        End Try
    End Sub

    Private Sub cmdAddOperator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAddOperator.ItemClick
        ' The dialog is seeded with the current supplier. The list is refreshed only on OK with a
        ' positive new id, and that partial refresh focuses the new row.
        Dim w As New frmAddEditLabourer()
        w.Add(Me.m_supplierID)
        If (w.ShowDialog = DialogResult.OK) Then
            If (w.LabourerID > 0) Then
                getSupplierContacts(w.LabourerID)
            End If
        End If
        w.Dispose()
    End Sub
    Private Sub cmdEditOperator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEditOperator.ItemClick
        ' Routes the toolbar command through the popup item's handler, which uses neither the
        ' sender nor the event arguments.
        bbiEditOperator_ItemClick(bbiEditOperator, Nothing)
    End Sub
    Private Sub cmdDeleteOperator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDeleteOperator.ItemClick
        bbiDeleteOperator_ItemClick(bbiDeleteOperator, Nothing)
    End Sub
    Private Sub gvOperators_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vwContact.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Opens the popup at the cursor's current screen position rather than at the
                ' event's grid-relative location.
                Me.PopupMenuOperatorsGrid.ShowPopup(System.Windows.Forms.Control.MousePosition)
            End If
        Catch ex As Exception
            LogError.Write("System error showing machines grid context menu.", "Showing machines grid context menu was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub gvOperators_DoubleClick(sender As Object, e As EventArgs) Handles vwContact.DoubleClick
        Dim eventArgs As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Hit-tests the click so that only a row or cell opens the editor. Clicks on headers or on
        ' empty grid area do nothing.
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(eventArgs.Location)
        If info.InRow OrElse info.InRowCell Then
            If bbiEditOperator.Enabled Then
                bbiEditOperator.PerformClick()
            End If
        End If
    End Sub
    Private Sub bbiEditOperator_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditOperator.ItemClick
        Try
            ' Checked here because the handler is also reached from cmdEditOperator and from a
            ' double-click, not only from the enabled item itself.
            If Not Me.bbiEditOperator.Enabled Then Return
            ' Edits only the focused row, even when several rows are selected.
            Dim row As DataRow = vwContact.GetDataRow(vwContact.FocusedRowHandle)
            If row Is Nothing Then Return
            Dim id As Integer = CInt(row("LabourerID"))
            Dim frm As New frmAddEditLabourer(id)
            If (frm.ShowDialog = DialogResult.OK) Then
                getSupplierContacts(id)
            End If
            frm.Dispose()
        Catch ex As Exception
            LogError.Write("System error loading customer contact details.", "Loading customer contact details was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub bbiDeleteOperator_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteOperator.ItemClick
        Try
            If Not Me.bbiDeleteOperator.Enabled Then Return
            If (DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                ' Collects the DataRows before deleting anything, because removing rows from
                ' mContacts changes the grid's row handles, and the remaining indexes would then
                ' point at other rows.
                Dim indexes() As Integer = vwContact.GetSelectedRows()
                Dim rows As New List(Of DataRow)
                For Each row As Integer In indexes
                    Dim r = Me.vwContact.GetDataRow(row)
                    If r IsNot Nothing Then rows.Add(r)
                Next
                Dim id As Integer
                For Each row As DataRow In rows
                    id = CInt(row("LabourerID"))
                    ' Each labourer is deleted in the database before its row is removed locally.
                    ' If a delete throws partway through, earlier rows are already gone from both
                    ' places, and AcceptChanges is skipped.
                    Labourer.delete(id)
                    mContacts.Rows.Remove(row)
                Next
                mContacts.AcceptChanges()
            End If
        Catch ex As Exception
            LogError.Write("System error deleting supplier contact.", "Deleting supplier contact was interrupted due to a system error.", _
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub bbiMoveOperator_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMoveOperator.ItemClick
    End Sub

    Private Sub bbiFilterOperator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFilterOperator.ItemClick
        ' Opens the filter drop-down attached to the clicked link.
        DirectCast(e.Link, DevExpress.XtraBars.BarButtonItemLink).ShowPopup()
    End Sub

    Private Sub BaseButton2_Click(sender As Object, e As EventArgs)
        ' Closes the filter drop-down and then reloads the full list with id 0, which also moves
        ' focus to the first row.
        Dim barButtonItem1 As DevExpress.XtraBars.BarButtonItem = TryCast(bbiFilterOperator, DevExpress.XtraBars.BarButtonItem)
        barButtonItem1.DropDownControl.IPopup.ClosePopup()
        getSupplierContacts(0)
    End Sub

    Private Sub BaseButton1_Click(sender As Object, e As EventArgs)
        ' Closes the filter drop-down without reloading.
        Dim barButtonItem1 As DevExpress.XtraBars.BarButtonItem = TryCast(bbiFilterOperator, DevExpress.XtraBars.BarButtonItem)
        barButtonItem1.DropDownControl.IPopup.ClosePopup()
    End Sub


    Private Sub cmdEquipmentRegister_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEquipmentRegister.ItemClick

    End Sub
#End Region
    Private Function createQROperatorDataStructure() As DataTable
        ' Schema for operator QR-code rows: the contact id, the display name, the company and the
        ' encoded barcode text.
        Dim dt As New DataTable("OperatorQRCode")
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("name", GetType(String))
        dt.Columns.Add("company", GetType(String))
        dt.Columns.Add("barcode", GetType(String))
        Return dt
    End Function

    Private Sub makeBarcodeDataForOperator(sourceRow As DataRow, dt As DataTable, company As String)
        Dim rw As DataRow = dt.NewRow()
        ' The row id is the contact's SupplierContactID, not its LabourerID.
        rw("id") = sourceRow("SupplierContactID")
        rw("name") = sourceRow("ContactName")
        rw("company") = company
        ' The barcode text is a formatted address that embeds the active connection's ClientID and
        ' the contact's SupplierContactID.
        rw("barcode") = String.Format("https://qr.vendor.example/crew/{0}/{1}", GlobalApp.ActiveConnection.ClientID, sourceRow("SupplierContactID"))
        dt.Rows.Add(rw)
    End Sub


    Private Sub cmdPrintAllOperatorQRCode_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrintAllOperatorQRCode.ItemClick

    End Sub

    Private Sub cmdPrintOperatorQRCode_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrintOperatorQRCode.ItemClick

    End Sub

    Private Sub cmdPortfolio_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPortfolio.ItemClick

    End Sub

    Private Sub bbiAddAvailability_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddAvailability.ItemClick

    End Sub
End Class
