Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Maps one row of the JobInventory table, linking an inventory item to a job with estimated and
''' actual quantities and costs.
''' </summary>
Public Class JobInventory
#Region "   Properties  "

	Public Property JobInventoryID As Integer
	Public Property JobID As Integer
	Public Property InventoryItemID As Integer
	Public Property StoreID As Integer?
	Public Property MeasureUnitID As Integer?
	Public Property EstQty As Double?

	''' <summary>
	''' Nothing in this class reads these Column attributes. The save parameters below set their own
	''' SQL types.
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
	''' A Nothing row leaves every property at its default. Otherwise Utils.MapRow2Object fills the
	''' properties from the row's columns.
	''' </summary>
	Sub New(row As DataRow)
		If row Is Nothing Then Exit Sub
		Utils.MapRow2Object(Me, row)
	End Sub

	''' <summary>
	''' Returns Nothing when no row matches. Only the first row is used.
	''' </summary>
	Public Shared Function GetObject(JobInventoryID As Long) As JobInventory
		Dim cmd__1 = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInventoryID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInventory where JobInventoryID=@JobInventoryID", cmd__1)
		If ds.Tables(0).Rows.Count > 0 Then Return New JobInventory(ds.Tables(0).Rows(0)) Else Return Nothing
	End Function

	''' <summary>
	''' Always returns a list, empty when no job uses the item.
	''' </summary>
	Public Shared Function getByInventoryItemId(InventoryItemID As Long) As List(Of JobInventory)
		Dim l = New List(Of JobInventory)


		Dim cmd__1 = New SqlParameter("@InventoryItemID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = InventoryItemID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInventory where InventoryItemID=@InventoryItemID", cmd__1)
		For Each row As DataRow In ds.Tables(0).Rows : l.Add(New JobInventory(row)) : Next row
		Return l
	End Function

	''' <summary>
	''' Returns the procedure's first result set as a plain DataTable, not as mapped objects. Its
	''' columns are whatever the procedure returns.
	''' </summary>
	Public Shared Function SelectAllByJobID_WithDetails(JobID As Long) As DataTable
		Dim cmd__1 = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobID}

		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__JobInventory_SelectAllByJobID_WithDetails", cmd__1)
		Return ds.Tables(0)
	End Function

	''' <summary>
	''' An ID with no matching row affects zero rows and raises no error.
	''' </summary>
	Public Shared Sub delete(JobInventoryID As Long)
		Dim cmd__1 = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInventoryID}
		Dim ds = SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from JobInventory where JobInventoryID=@JobInventoryID", cmd__1)
	End Sub

	Public Shared Function save(obj As JobInventory, userId As Long) As Long
		Dim cmd__1 = New SqlParameter("@JobInventoryID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobInventoryID}
		Dim cmd__2 = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobID}
		Dim cmd__3 = New SqlParameter("@InventoryItemID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.InventoryItemID}
		' Store and measure unit are optional. Unset values go to the database as NULL through
		' DBNull.
		Dim cmd__4 = New SqlParameter("@StoreID", SqlDbType.Int) With {.Direction = ParameterDirection.Input}
		If obj.StoreID.HasValue Then cmd__4.Value = obj.StoreID.Value Else cmd__4.Value = DBNull.Value

		Dim cmd__5 = New SqlParameter("@MeasureUnitID", SqlDbType.Int) With {.Direction = ParameterDirection.Input}
		If obj.MeasureUnitID.HasValue Then cmd__5.Value = obj.MeasureUnitID.Value Else cmd__5.Value = DBNull.Value

		' Quantities and money amounts all follow the same rule: a missing value is stored as
		' NULL, not 0.
		Dim cmd__6 = New SqlParameter("@EstQty", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstQty.HasValue Then cmd__6.Value = obj.EstQty.Value Else cmd__6.Value = DBNull.Value

		Dim cmd__7 = New SqlParameter("@EstCost", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstCost.HasValue Then cmd__7.Value = obj.EstCost.Value Else cmd__7.Value = DBNull.Value

		Dim cmd__8 = New SqlParameter("@EstTotal", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.EstTotal.HasValue Then cmd__8.Value = obj.EstTotal.Value Else cmd__8.Value = DBNull.Value

		Dim cmd__9 = New SqlParameter("@ActualQty", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualQty.HasValue Then cmd__9.Value = obj.ActualQty.Value Else cmd__9.Value = DBNull.Value

		Dim cmd__10 = New SqlParameter("@ActualCost", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualCost.HasValue Then cmd__10.Value = obj.ActualCost.Value Else cmd__10.Value = DBNull.Value

		Dim cmd__11 = New SqlParameter("@ActualTotal", SqlDbType.Float) With {.Direction = ParameterDirection.Input}
		If obj.ActualTotal.HasValue Then cmd__11.Value = obj.ActualTotal.Value Else cmd__11.Value = DBNull.Value

		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_JobInventory", cmd__1, cmd__2, cmd__3, cmd__4, cmd__5, cmd__6, cmd__7, cmd__8, cmd__9, cmd__10, cmd__11)
		' Returns the "id" column from the procedure's first row. An empty result makes Rows(0)
		' throw.
		Return ds.Tables(0).Rows(0)("id")
	End Function

End Class
