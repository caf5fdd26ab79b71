' Wraps the single stored procedure spInventory, whose @mode text picks the operation: saving an
' item's asset list, listing asset types, listing assets, or reading one item's assets. Each
' method builds its own parameter array and calls the procedure directly, so the methods share no
' state and need no call order. The read methods return the first result table.
Imports System.Data.SqlClient

Public Class InventoryUtils
    Public Shared Sub save_InventoryItemAsset(InventoryItemId As Integer, IDAssets As String)
        Dim params(2) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "save_InventoryItemAsset"
        params(1) = New SqlParameter("@id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = InventoryItemId
        params(2) = New SqlParameter("@ids", SqlDbType.VarChar)
        params(2).Direction = ParameterDirection.Input
        ' IDAssets is passed through unchanged as one VarChar value, so its format must match what
        ' spInventory expects for @ids.
        params(2).Value = IDAssets
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spInventory", params)
    End Sub

    Public Shared Function getAssetTypes() As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "machine"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spInventory", params)
        ' If the procedure returns no result set, ds.Tables(0) throws instead of returning an
        ' empty table.
        Return ds.Tables(0)
    End Function

    Public Shared Function getAssets(Optional machineId As Integer = Nothing) As DataTable
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "asset"
        params(1) = New SqlParameter("@id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        ' An omitted machineId is Nothing for an Integer, which is 0, so the procedure receives
        ' @id = 0 rather than NULL.
        params(1).Value = machineId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spInventory", params)
        Return ds.Tables(0)
    End Function

    Public Shared Function InventoryAsset(ByVal InventoryId As Integer) As DataTable
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@Mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "InventoryAsset"
        params(1) = New SqlParameter("@Id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = InventoryId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spInventory", params)
        Return ds.Tables(0)
    End Function

End Class
