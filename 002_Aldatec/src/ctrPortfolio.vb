Imports System.Data.SqlClient
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors

''' <summary>
''' Lists the portfolio items (licences, tickets, insurances) of one labourer, supplier, asset or
''' customer, and opens PortfolioForm to add or edit them. InitFromSupplierMachineConfigID shows
''' the items of a linked supplier machine read only.
''' </summary>
Public Class ctrPortfolio

    ''' <summary>
    ''' Chooses which owner slot OpenEditor fills with SourceId.
    ''' </summary>
    Private mSource As PortfolioSource
    ''' <summary>
    ''' Passed to the editor as the supplier whenever the source is not itself a supplier.
    ''' </summary>
    Private mSupplierID As Long
    ''' <summary>
    ''' Stays empty until one of the Init methods runs, and LoadPortfolio does nothing while it is
    ''' empty. ControlButtons compares it with Utils.ConnectionString, so items from another
    ''' database are never editable.
    ''' </summary>
    Private mConnectionString As String = ""
    ''' <summary>
    ''' This column name is joined into the SQL text, but it is only ever set from the fixed
    ''' literals in this class; the owner value itself goes in as a parameter.
    ''' </summary>
    Private mOwnerColumn As String = "LabourerID"

    Public Property SourceId As Long = 0
    Public Property AllowDrag As Boolean

    Private mIsReadOnly As Boolean
    Public Property isReadOnly As Boolean
        Get
            Return mIsReadOnly
        End Get
        Set(value As Boolean)
            ' Setting the flag recomputes the buttons at once, so it can be changed after loading.
            mIsReadOnly = value
            ControlButtons()
        End Set
    End Property

    ''' <summary>
    ''' The items of one owner in this database; supplierId is the labourer's supplier.
    ''' </summary>
    Public Sub Init(ByVal sourceId As Long, ByVal source As PortfolioSource, ByVal supplierId As Long, ByVal filter As String)
        Me.SourceId = sourceId
        mSource = source
        mSupplierID = supplierId
        mConnectionString = Utils.ConnectionString
        ' Labourer and any source not listed use LabourerID.
        Select Case source
            Case PortfolioSource.Supplier : mOwnerColumn = "SupplierID"
            Case PortfolioSource.Asset : mOwnerColumn = "IDAsset"
            Case PortfolioSource.Customer : mOwnerColumn = "CustomerId"
            Case Else : mOwnerColumn = "LabourerID"
        End Select
        LoadPortfolio()
    End Sub

    ''' <summary>
    ''' The items of a supplier machine of the linked database (SharedModule).
    ''' </summary>
    Public Sub InitFromSupplierMachineConfigID(ByVal supplierMachineConfigID As Long, ByVal filter As String)
        SourceId = supplierMachineConfigID
        mSource = PortfolioSource.Asset
        mOwnerColumn = "IDAsset"
        ' Because this connection differs from Utils.ConnectionString, ControlButtons disables
        ' Add, Edit and Delete for these rows.
        mConnectionString = Global.Allocate365.Library.SharedModule.ConnectionString
        LoadPortfolio()
    End Sub

    Public Sub LoadPortfolio()
        If String.IsNullOrEmpty(mConnectionString) Then Exit Sub
        Try
            ' The left join keeps items with no portfolio type; their TypeName is null. Items are
            ' sorted by type name, then by item name.
            gcPortfolio.DataSource = SqlHelper.ExecuteDataset(mConnectionString, CommandType.Text,
                "select p.OperatorPortfolioID, t.TypeName, p.Name, p.Identifier, p.Obtained, p.ExpiryDate, p.isArchive " &
                "from OperatorPortfolio p left join PortfolioType t on t.PortfolioTypeID = p.PortfolioTypeID " &
                "where p." & mOwnerColumn & "=@OwnerID order by t.TypeName, p.Name",
                New SqlParameter("@OwnerID", SqlDbType.BigInt) With {.Value = SourceId}).Tables(0)
        Catch ex As Exception
            ' On failure the error is logged and the grid keeps its previous rows; the buttons are
            ' still re-evaluated below.
            Errors.LogError.Write("System error loading portfolio.", "Loading portfolio - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
        ControlButtons()
    End Sub

    Private Function SelectedID() As Long
        Dim value As Object = gvPortfolio.GetRowCellValue(gvPortfolio.FocusedRowHandle, "OperatorPortfolioID")
        ' With no focused row the value is Nothing, and this gives 0, which disables Edit and
        ' Delete.
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return CLng(value)
    End Function

    Private Sub ControlButtons()
        ' For example, after Init with SourceId 15, the local connection and isReadOnly False,
        ' editable is True. After InitFromSupplierMachineConfigID it is False because the
        ' connection strings differ.
        Dim editable As Boolean = Not mIsReadOnly AndAlso SourceId > 0 AndAlso mConnectionString = Utils.ConnectionString
        cmdAdd.Enabled = editable AndAlso NewSecurity.Security.HasAddPermission("Portfolio")
        cmdEdit.Enabled = editable AndAlso SelectedID() > 0
        cmdDelete.Enabled = editable AndAlso SelectedID() > 0 AndAlso NewSecurity.Security.HasDeletePermission("Portfolio")
    End Sub

    Private Function OpenEditor(ByVal operatorPortfolioID As Long) As Boolean
        ' Only the slot matching mSource gets SourceId. For example, an Asset source with SourceId
        ' 42 and mSupplierID 7 opens the editor with labourer 0, supplier 7, asset 42 and customer
        ' 0. CInt throws if a customer SourceId exceeds the Integer range.
        Dim labourerID As Long = If(mSource = PortfolioSource.Labourer, SourceId, 0)
        Dim supplierID As Long = If(mSource = PortfolioSource.Supplier, SourceId, mSupplierID)
        Dim idAsset As Long = If(mSource = PortfolioSource.Asset, SourceId, 0)
        Dim customerID As Integer = If(mSource = PortfolioSource.Customer, CInt(SourceId), 0)
        Using f As New PortfolioForm(labourerID, supplierID, operatorPortfolioID, idAsset, mSource, customerID)
            Return f.ShowDialog() = DialogResult.OK
        End Using
    End Function

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' An ID of 0 opens the editor for a new item.
        If OpenEditor(0) Then LoadPortfolio()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        ' The Enabled check matters because a grid double-click also calls this handler and would
        ' otherwise bypass the disabled button.
        If cmdEdit.Enabled AndAlso OpenEditor(SelectedID()) Then LoadPortfolio()
    End Sub

    Private Sub gvPortfolio_DoubleClick(sender As Object, e As EventArgs) Handles gvPortfolio.DoubleClick
        cmdEdit_Click(sender, e)
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim id As Long = SelectedID()
        ' No focused item means nothing to delete.
        If id <= 0 Then Exit Sub
        If XtraMessageBox.Show("Are you sure you want to delete the selected portfolio item?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            OperatorPortfolio.DeleteOperatorPortfolio(id)
            LoadPortfolio()
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        LoadPortfolio()
    End Sub

    ''' <summary>
    ''' Edit and Delete depend on the focused row, so each focus change re-evaluates them.
    ''' </summary>
    Private Sub gvPortfolio_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPortfolio.FocusedRowChanged
        ControlButtons()
    End Sub

End Class
