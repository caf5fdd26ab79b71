' Handles per-store stock records for inventory items, covering bin location, on-hand quantity,
' and minimum, maximum and reorder levels. Object reads use inline SQL and map each row through
' the DataRow constructor. save writes the whole record through save_InvStock, and updateStockQty
' overwrites only the quantity. LoadInventoryItemQtyOnStock reports a quantity through a ByRef
' argument and a success flag instead of throwing. Two lookups share the InvStockBarcode procedure
' and choose a branch through @mode. No state is kept between calls; each method runs its own
' command through SqlHelper and ConnectionString.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class InvStock
    Public Property InvStockID() As Integer
    Public Property StoreID() As Integer
    Public Property InventoryItemID() As Integer
    Public Property BinLocation() As [String]
    Public Property StockQuantity() As [Double]
    Public Property MinimumQuantity() As [Double]
    Public Property MaximumQuantity() As [Double]
    Public Property ReorderQuantity() As [Double]
    Sub New()
    End Sub

    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of InvStock)(Me, row)
    End Sub

    Public Shared Function getAll() As DataTable

        ' Returns every stock row for every store and item as a raw DataTable, with no filtering.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from InvStock ")
        Return ds.Tables(0)

    End Function

    Public Shared Function GetObject(ByVal InvStockID As Long) As InvStock

        Dim Params() As SqlParameter = New SqlParameter(1) {}
        Params(0) = New SqlParameter("@InvStockID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InvStockID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from InvStock where InvStockID=@InvStockID ", Params)
        ' An id with no matching row yields Nothing, so callers must check the result before using
        ' it.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim obj As InvStock = New InvStock(ds.Tables(0).Rows(0))
            Return obj
        Else
            Return Nothing
        End If

    End Function

    Public Shared Function getAllByInventoryItem(ByVal InventoryItemID As Long) As List(Of InvStock)

        Dim lst As New List(Of InvStock)
        Dim Params() As SqlParameter = New SqlParameter(1) {}

        Params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InventoryItemID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from InvStock where InventoryItemID=@InventoryItemID ", Params)
        ' Each matching row becomes one InvStock, so an item stocked in three stores yields three
        ' objects. No match yields an empty list, never Nothing.
        For Each row As DataRow In ds.Tables(0).Rows
            Dim obj As InvStock = New InvStock(row)
            lst.Add(obj)
        Next

        Return lst
    End Function
    ''' <summary>
    ''' Fills stock from the StockQuantity column of the first row the procedure returns and reports
    ''' success through the return value. A first row with StockQuantity 12.5 sets stock to 12.5 and
    ''' returns True. No rows leave stock at the caller's value and still return True. Any exception
    ''' is logged through Errors.LogError.Write and the method returns False.
    ''' </summary>
    Public Shared Function LoadInventoryItemQtyOnStock(InventoryItemID As Integer, ByRef stock As Double) As Boolean
        Try
            Dim Params() = New SqlParameter(0) {}
            Params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
            Params(0).Direction = ParameterDirection.Input
            Params(0).Value = InventoryItemID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__InvStock_SelectStockQuantity_ByInventoryItemID", Params)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Double.TryParse sets stock to 0 when the value can't be parsed, so an unparsable
                ' value replaces the caller's value with 0 while the method still returns True.
                Double.TryParse(ds.Tables(0).Rows(0)("StockQuantity"), stock)
            End If

            Return True
        Catch ex As Exception
            Errors.LogError.Write(ex)
            Return False
        End Try
    End Function
    Public Shared Function getByStoreAndInventoryId(StoreId As Integer, InventoryItemID As Integer) As List(Of InvStock)

        Dim lst As New List(Of InvStock)
        Dim Params() As SqlParameter = New SqlParameter(1) {}

        Params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InventoryItemID

        Params(1) = New SqlParameter("@StoreId", SqlDbType.BigInt)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = StoreId


        ' Every matching row is mapped, so the list holds one entry per stock record for that item
        ' in that store, and it is empty if there is none.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from InvStock where InventoryItemID=@InventoryItemID and StoreID=@StoreID", Params)
        For Each row As DataRow In ds.Tables(0).Rows
            Dim obj As InvStock = New InvStock(row)
            lst.Add(obj)
        Next

        Return lst

    End Function

    Public Shared Sub delete(ByVal InvStockID As Long)

        Dim Params() As SqlParameter = New SqlParameter(0) {}
        Params(0) = New SqlParameter("@InvStockID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InvStockID

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from InvStock where InvStockID=@InvStockID", Params)
    End Sub

    ''' <summary>
    ''' Sends all eight properties to save_InvStock, including StockQuantity. Saving an object that
    ''' was read earlier therefore writes back the quantity it held when it was read.
    ''' </summary>
    Public Shared Function save(ByVal obj As InvStock, ByVal userId As Long) As Long

        Dim Params() As SqlParameter = New SqlParameter(7) {}

        Params(0) = New SqlParameter("@InvStockID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = obj.InvStockID
        Params(1) = New SqlParameter("@StoreID", SqlDbType.BigInt)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = obj.StoreID
        Params(2) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        Params(2).Direction = ParameterDirection.Input
        Params(2).Value = obj.InventoryItemID
        Params(3) = New SqlParameter("@BinLocation", SqlDbType.NVarChar)
        Params(3).Direction = ParameterDirection.Input
        Params(3).Value = obj.BinLocation
        Params(4) = New SqlParameter("@StockQuantity", SqlDbType.Float)
        Params(4).Direction = ParameterDirection.Input
        Params(4).Value = obj.StockQuantity
        Params(5) = New SqlParameter("@MinimumQuantity", SqlDbType.Float)
        Params(5).Direction = ParameterDirection.Input
        Params(5).Value = obj.MinimumQuantity
        Params(6) = New SqlParameter("@MaximumQuantity", SqlDbType.Float)
        Params(6).Direction = ParameterDirection.Input
        Params(6).Value = obj.MaximumQuantity
        Params(7) = New SqlParameter("@ReorderQuantity", SqlDbType.Float)
        Params(7).Direction = ParameterDirection.Input
        Params(7).Value = obj.ReorderQuantity

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_InvStock", Params)
        ' Reads the id from the first row's id column, so an empty result set makes Rows(0) throw.
        Return CLng(ds.Tables(0).Rows(0)("id"))
    End Function

    ''' <summary>
    ''' Sets StockQuantity to the given value rather than adding to it, so a stock of 10 updated
    ''' with 7 becomes 7, not 17. An InvStockID that matches no row changes nothing and raises no
    ''' error.
    ''' </summary>
    Public Shared Sub updateStockQty(InvStockID As Long, StockQuantity As Double)
        Dim Params() As SqlParameter = New SqlParameter(1) {}
        Params(0) = New SqlParameter("@InvStockID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InvStockID
        Params(1) = New SqlParameter("@StockQuantity", SqlDbType.Float)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = StockQuantity

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "update InvStock set StockQuantity=@StockQuantity where InvStockID=@InvStockID", Params)
    End Sub

    Public Shared Function SelectStoreList() As DataTable
        Dim ds As DataSet
        Dim Params() = New SqlParameter(0) {}

        ' InvStockBarcode serves several queries, and the mode string store_list selects the store
        ' listing branch. Only the first table is returned.
        Params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = "store_list"

        Try
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "InvStockBarcode", Params)
            Return ds.Tables(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Function SelectInventoryByCodeOrBarcode(CodeOrBarcode As String) As DataTable

        Dim ds As DataSet
        Dim Params() = New SqlParameter(1) {}

        ' Calls the same procedure as SelectStoreList, but with mode SELECT_INVENTORY and the code
        ' or barcode passed as @barcode. Any failure from the call reaches the caller.
        Params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = "SELECT_INVENTORY"

        Params(1) = New SqlParameter("@barcode", SqlDbType.VarChar)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = CodeOrBarcode

        Try
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "InvStockBarcode", Params)
            Return ds.Tables(0)
        Catch ex As Exception
            Throw ex
        End Try


    End Function
End Class
