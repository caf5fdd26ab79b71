Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

''' <summary>
''' A supplier of an inventory item, with its part number, cost and preferred flag.
''' </summary>
Public Class InventoryItemSupplier
    Public Property InventoryItemSupplierID As Long
    Public Property InventoryItemID As Long
    ''' <summary>
    ''' This is an Integer, widened to Long by Param and sent as BigInt.
    ''' </summary>
    Public Property SupplierID As Integer
    Public Property SupplierPartNumber As String
    ''' <summary>
    ''' Cost and Prefered are sent to save as DBNull when they have no value.
    ''' </summary>
    Public Property Cost As Double?
    Public Property Prefered As Boolean?

    ''' <summary>
    ''' This builds a new row; an InventoryItemSupplierID of 0 makes save insert.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal row As DataRow)
        ' A row of Nothing leaves all properties at their defaults.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Of InventoryItemSupplier)(Me, row)
    End Sub

    Private Shared Function Param(name As String, value As Long) As SqlParameter
        Return New SqlParameter(name, SqlDbType.BigInt) With {.Value = value}
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this ID.
    ''' </summary>
    Public Shared Function GetObject(ByVal InventoryItemSupplierID As Long) As InventoryItemSupplier
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from InventoryItemSupplier where InventoryItemSupplierID=@InventoryItemSupplierID", Param("@InventoryItemSupplierID", InventoryItemSupplierID))
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return New InventoryItemSupplier(ds.Tables(0).Rows(0))
    End Function

    ''' <summary>
    ''' The item's suppliers with the supplier's Name.
    ''' </summary>
    Public Shared Function SelectAllByInventoryItemID_WithDetails(ByVal InventoryItemID As Long) As DataTable
        ' The left join keeps a row whose supplier no longer exists, with a null Name. SQL Server
        ' sorts nulls first in ascending order, so such rows head the list.
        Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text,
            "select s.InventoryItemSupplierID, s.SupplierID, s.InventoryItemID, s.SupplierPartNumber, s.Cost, s.Prefered, p.Name " &
            "from InventoryItemSupplier s left join Supplier p on p.SupplierID = s.SupplierID where s.InventoryItemID=@InventoryItemID order by p.Name",
            Param("@InventoryItemID", InventoryItemID)).Tables(0)
    End Function

    Public Shared Sub delete(ByVal InventoryItemSupplierID As Long)
        ' The statement names only InventoryItemSupplier and matches on the key alone.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from InventoryItemSupplier where InventoryItemSupplierID=@InventoryItemSupplierID", Param("@InventoryItemSupplierID", InventoryItemSupplierID))
    End Sub

    ''' <summary>
    ''' Inserts (ID 0) or updates through save_InventoryItemSupplier; returns the key from the id
    ''' column of the first returned row.
    ''' </summary>
    Public Shared Function save(ByVal obj As InventoryItemSupplier, ByVal userId As Long) As Long
        ' A part number of Nothing is sent as "", so this method never stores null there. Cost is
        ' sent as Money and Prefered as Bit.
        Dim Params() As SqlParameter = {
            Param("@InventoryItemSupplierID", obj.InventoryItemSupplierID),
            Param("@InventoryItemID", obj.InventoryItemID),
            Param("@SupplierID", obj.SupplierID),
            New SqlParameter("@SupplierPartNumber", SqlDbType.NVarChar, 255) With {.Value = If(obj.SupplierPartNumber, "")},
            New SqlParameter("@Cost", SqlDbType.Money) With {.Value = If(obj.Cost.HasValue, CObj(obj.Cost.Value), DBNull.Value)},
            New SqlParameter("@Prefered", SqlDbType.Bit) With {.Value = If(obj.Prefered.HasValue, CObj(obj.Prefered.Value), DBNull.Value)}}
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_InventoryItemSupplier", Params)
        ' The procedure must return at least one row with an id column, or Rows(0) throws. The
        ' Object is converted to Long on return.
        Return ds.Tables(0).Rows(0)!id
    End Function

End Class
