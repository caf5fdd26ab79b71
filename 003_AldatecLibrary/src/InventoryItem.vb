' Reads, counts, deletes and saves inventory item records through SqlHelper, and maps rows to
' InventoryItem objects with Utils.MapRow2Object. Simple reads are parameterized text queries.
' Deletion goes through spInventory with a mode flag, saving goes through save_InventoryItem, and
' the detailed listing comes from CSP__InventoryItem_SelectAll_WithDetails. Some methods return a
' raw DataTable or DataSet for binding, and others return typed objects. Every method is shared
' and uses Utils.ConnectionString, so no state is kept between calls.
Imports System.ComponentModel
Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class InventoryItem
    Public Property InventoryItemID As Integer
    Public Property Code As String
    Public Property Description As String
    Public Property InventoryTypeID As Integer
    Public Property ManufacturerID As Integer
    Public Property MeasureUnitID As Integer
    Public Property Active As Boolean
    Public Property Cost As Decimal
    Public Property TaxID As Integer
    Public Property InventoryComments As String
    Public Property Barcode As String
    Public Property PictureFileName As String
    ''' <summary>
    ''' The parameterless constructor lets a caller build a new item field by field before passing
    ''' it to save.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Fills the properties by matching the row's columns through Utils.MapRow2Object.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of InventoryItem)(Me, row)
    End Sub
    ''' <summary>
    ''' Returns the first table unmapped, with every InventoryItem column, for callers that bind to
    ''' the rows or read them directly.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim Str As String
        Str = "select * from InventoryItem "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, Nothing)
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' The count is read from the aliased column sl of the single result row. A type ID with no
    ''' items gives 0, not an empty result.
    ''' </summary>
    Public Shared Function countByInventoryTypeID(ByVal InventoryTypeID As Long) As Integer
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@InventoryTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryTypeID
        Dim Str As String
        Str = "select count(*) as sl from InventoryItem where InventoryTypeID=@InventoryTypeID"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, params)
        Return CType(ds.Tables(0).Rows(0)!sl, Integer)
    End Function
    ''' <summary>
    ''' Returns Nothing when no row has this ID; otherwise only the first matching row is mapped.
    ''' </summary>
    Public Shared Function GetObject(ByVal InventoryItemID As Long) As InventoryItem
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryItemID
        Dim Str As String
        Str = "select * from InventoryItem where InventoryItemID=@InventoryItemID "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New InventoryItem(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function
    Public Shared Sub delete(ByVal InventoryItemID As Long)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "delete"
        params(1) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = InventoryItemID
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spInventory", params)
    End Sub
    ''' <summary>
    ''' The argument filters on the Active column: True returns active items and False returns
    ''' inactive ones. If none match, the result is an empty list.
    ''' </summary>
    Public Shared Function getActionObjectsByStatus(ByVal Active As Boolean) As List(Of InventoryItem)
        Dim objs As New List(Of InventoryItem)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@Active", SqlDbType.Bit)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Active
        Dim Str As String
        Str = "select * from InventoryItem where Active=@Active "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, params)
        For Each row As DataRow In ds.Tables(0).Rows
            objs.Add(New InventoryItem(row))
        Next
        Return objs
    End Function
    ''' <summary>
    ''' Builds thirteen input parameters, with the string lengths fixed here, from the item's fields
    ''' and userId. It returns the id column from the first row of the procedure's first result set.
    ''' </summary>
    Public Shared Function save(ByVal obj As InventoryItem, ByVal userId As Long) As Long
        Dim params(12) As SqlParameter
        params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.InventoryItemID
        params(1) = New SqlParameter("@Code", SqlDbType.VarChar, 125)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.Code
        params(2) = New SqlParameter("@Description", SqlDbType.NVarChar, 1000)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.Description
        params(3) = New SqlParameter("@InventoryTypeID", SqlDbType.Int)
        params(3).Direction = ParameterDirection.Input
        ' A foreign-key ID of zero or less is sent as NULL. For example, an unset InventoryTypeID
        ' of 0 stores no type instead of a reference to ID 0. ManufacturerID, MeasureUnitID and
        ' TaxID below follow the same rule.
        If obj.InventoryTypeID > 0 Then
            params(3).Value = obj.InventoryTypeID
        Else
            params(3).Value = DBNull.Value
        End If
        params(4) = New SqlParameter("@ManufacturerID", SqlDbType.Int)
        params(4).Direction = ParameterDirection.Input
        If obj.ManufacturerID > 0 Then
            params(4).Value = obj.ManufacturerID
        Else
            params(4).Value = DBNull.Value
        End If
        params(5) = New SqlParameter("@MeasureUnitID", SqlDbType.Int)
        params(5).Direction = ParameterDirection.Input
        If obj.MeasureUnitID > 0 Then
            params(5).Value = obj.MeasureUnitID
        Else
            params(5).Value = DBNull.Value
        End If
        params(6) = New SqlParameter("@Active", SqlDbType.Bit)
        params(6).Direction = ParameterDirection.Input
        params(6).Value = obj.Active
        ' The Decimal cost is sent as a SQL float, so 12.50 arrives as the floating value 12.5.
        params(7) = New SqlParameter("@Cost", SqlDbType.Float)
        params(7).Direction = ParameterDirection.Input
        params(7).Value = obj.Cost
        params(8) = New SqlParameter("@TaxID", SqlDbType.Int)
        params(8).Direction = ParameterDirection.Input
        If obj.TaxID > 0 Then
            params(8).Value = obj.TaxID
        Else
            params(8).Value = DBNull.Value
        End If
        params(9) = New SqlParameter("@InventoryComments", SqlDbType.NVarChar, 255)
        params(9).Direction = ParameterDirection.Input
        params(9).Value = obj.InventoryComments
        params(10) = New SqlParameter("@Barcode", SqlDbType.NVarChar, 100)
        params(10).Direction = ParameterDirection.Input
        params(10).Value = obj.Barcode
        params(11) = New SqlParameter("@PictureFileName", SqlDbType.NVarChar, 100)
        params(11).Direction = ParameterDirection.Input
        params(11).Value = obj.PictureFileName
        ' userId is the only value not taken from obj; it reaches the procedure as @user.
        params(12) = New SqlParameter("@user", SqlDbType.Int)
        params(12).Direction = ParameterDirection.Input
        params(12).Value = userId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_InventoryItem", params)
        Return ds.Tables(0).Rows(0)!id
    End Function
    ''' <summary>
    ''' Returns the whole DataSet, so callers get every result set the procedure produces, not just
    ''' the first table.
    ''' </summary>
    Public Shared Function SelectAll_WithDetails() As DataSet
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__InventoryItem_SelectAll_WithDetails", Nothing)
        Return ds
    End Function
End Class
