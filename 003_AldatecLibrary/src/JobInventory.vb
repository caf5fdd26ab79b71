' Reads, lists, deletes and saves the inventory lines recorded against jobs, with one JobInventory
' instance per JobInventory table row. Single-row and per-item reads run text queries and build
' objects through the DataRow constructor. The per-job detail read returns the first table of a
' stored procedure's result as it comes. Saves go through the save_JobInventory stored procedure,
' and each call uses Utils.ConnectionString on its own.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.ComponentModel.DataAnnotations.Schema

Public Class JobInventory
#Region "   Properties  "

	Public Property JobInventoryID As Integer
	Public Property JobID As Integer
	Public Property InventoryItemID As Integer
	Public Property StoreID As Integer?
	Public Property MeasureUnitID As Integer?
	Public Property EstQty As Double?

	''' <summary>
	''' The money column mappings come from DataAnnotations.Schema and are not read by the methods
	''' here; save sends these values as Float parameters.
	''' </summary>
	<Column(TypeName:="money")>
	Public Property EstCost As Decimal?

	<Column(TypeName:="money")>
	Public Property EstTotal As Decimal?

	Public Property ActualQty As Double?

	<Column(TypeName:="money")>
	Public Property ActualCost As Decimal?

	<Column(TypeName:="money")>
	Public Property ActualTotal As Decimal?

#End Region

	''' <summary>
	''' A Nothing row leaves all properties at their defaults; otherwise the row is passed with this
	''' instance to Utils.MapRow2Object.
	''' </summary>
	Sub New(row As DataRow)
		If row Is Nothing Then Exit Sub
		Utils.MapRow2Object(Me, row)
	End Sub

	''' <summary>
	''' Returns Nothing when no row has the given ID.
	''' </summary>
	Public Shared Function GetObject(JobInventoryID As Long) As JobInventory
		Dim jobInventoryIDParam = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInventoryID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInventory where JobInventoryID=@JobInventoryID", jobInventoryIDParam)
		If ds.Tables(0).Rows.Count > 0 Then Return New JobInventory(ds.Tables(0).Rows(0)) Else Return Nothing
	End Function

	''' <summary>
	''' Collects every job's line for one inventory item, across all jobs, and returns an empty list
	''' when the item is unused.
	''' </summary>
	Public Shared Function getByInventoryItemId(InventoryItemID As Long) As List(Of JobInventory)
		Dim l = New List(Of JobInventory)


		Dim inventoryItemIDParam = New SqlParameter("@InventoryItemID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = InventoryItemID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInventory where InventoryItemID=@InventoryItemID", inventoryItemIDParam)
		For Each row As DataRow In ds.Tables(0).Rows : l.Add(New JobInventory(row)) : Next row
		Return l
	End Function

	''' <summary>
	''' Returns the first table produced by CSP__JobInventory_SelectAllByJobID_WithDetails, untyped,
	''' so its columns are whatever that procedure selects and callers read them by name.
	''' </summary>
	Public Shared Function SelectAllByJobID_WithDetails(JobID As Long) As DataTable
		Dim jobIDParam = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobID}

		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__JobInventory_SelectAllByJobID_WithDetails", jobIDParam)
		Return ds.Tables(0)
	End Function

	''' <summary>
	''' A missing ID deletes nothing and raises no error.
	''' </summary>
	Public Shared Sub delete(JobInventoryID As Long)
		Dim jobInventoryIDParam = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInventoryID}
		Dim ds = SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from JobInventory where JobInventoryID=@JobInventoryID", jobInventoryIDParam)
	End Sub

	''' <summary>
	''' Passes every property to save_JobInventory and returns the "id" value from the first row of
	''' the first result table. An empty result makes Rows(0) throw.
	''' </summary>
	Public Shared Function save(obj As JobInventory, userId As Long) As Long
		Dim jobInventoryIDParam = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobInventoryID}
		Dim jobIDParam = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobID}
		Dim inventoryItemIDParam = New SqlParameter("@InventoryItemID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.InventoryItemID}
		Dim storeIDParam = New SqlParameter("@StoreID", SqlDbType.Int) With {.Direction = ParameterDirection.Input}
		' Each optional property is sent as DBNull.Value when it has no value. For example,
		' StoreID Nothing reaches the procedure as NULL, while StoreID 7 is sent as 7.
		If obj.StoreID.HasValue Then storeIDParam.Value = obj.StoreID.Value Else storeIDParam.Value = DBNull.Value

		Dim measureUnitIDParam = New SqlParameter("@MeasureUnitID", SqlDbType.Int) With {.Direction = ParameterDirection.Input}
		If obj.MeasureUnitID.HasValue Then measureUnitIDParam.Value = obj.MeasureUnitID.Value Else measureUnitIDParam.Value = DBNull.Value

		Dim estQtyParam = New SqlParameter("@EstQty", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstQty.HasValue Then estQtyParam.Value = obj.EstQty.Value Else estQtyParam.Value = DBNull.Value

		' EstCost, EstTotal, ActualCost and ActualTotal are Decimal? on the object but go out as
		' Float parameters, together with the two quantities.
		Dim estCostParam = New SqlParameter("@EstCost", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstCost.HasValue Then estCostParam.Value = obj.EstCost.Value Else estCostParam.Value = DBNull.Value

		Dim estTotalParam = New SqlParameter("@EstTotal", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstTotal.HasValue Then estTotalParam.Value = obj.EstTotal.Value Else estTotalParam.Value = DBNull.Value

		Dim actualQtyParam = New SqlParameter("@ActualQty", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualQty.HasValue Then actualQtyParam.Value = obj.ActualQty.Value Else actualQtyParam.Value = DBNull.Value

		Dim actualCostParam = New SqlParameter("@ActualCost", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualCost.HasValue Then actualCostParam.Value = obj.ActualCost.Value Else actualCostParam.Value = DBNull.Value

		Dim actualTotalParam = New SqlParameter("@ActualTotal", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualTotal.HasValue Then actualTotalParam.Value = obj.ActualTotal.Value Else actualTotalParam.Value = DBNull.Value

		' This parameter list must contain every parameter built above for its value to reach the
		' procedure.
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_JobInventory", jobInventoryIDParam, jobIDParam, inventoryItemIDParam, storeIDParam, measureUnitIDParam, estQtyParam, estCostParam, estTotalParam, actualQtyParam, actualCostParam, actualTotalParam)
		Return ds.Tables(0).Rows(0)("id")
	End Function

End Class
