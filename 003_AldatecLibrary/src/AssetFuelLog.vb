Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

''' <summary>
''' One fuel fill of an asset (table AssetFuelLog; AssetID is the asset's IDAsset).
''' </summary>
Public Class AssetFuelLog
    Public Property AssetFuelLogID As Long
    Public Property AssetID As Long
    Public Property FuelDate As Date?
    Public Property LastReading As Decimal?
    Public Property CurrentReading As Decimal?
    Public Property ReadingCalc As Decimal?
    Public Property Litres As Decimal?
    Public Property TotalCost As Decimal?
    Public Property FuelBrandId As Long?
    Public Property FuelTypeId As Long?

    ''' <summary>
    ''' This leaves AssetFuelLogID at 0, the value Save sends for a new log.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal row As DataRow)
        ' A row of Nothing leaves every property at its default.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Of AssetFuelLog)(Me, row)
    End Sub

    ' The log rows with their asset (number, type, make, model, year), brand and type names.
    Private Const SelectWithDetails As String =
        "select f.AssetFuelLogID, f.AssetID as IDAsset, a.AssetID, m.MachineName, mk.MakeName, md.ModelName, a.Year, " &
        "f.FuelDate, f.LastReading, f.CurrentReading, f.ReadingCalc, f.Litres, f.TotalCost, b.FuelBrandName, t.FuelTypeName " &
        "from AssetFuelLog f left join Asset a on a.IDAsset = f.AssetID left join Machine m on m.MachineID = a.MachineID " &
        "left join Make mk on mk.MakeID = a.MakeID left join Model md on md.ModelID = a.ModelID " &
        "left join FuelBrand b on b.FuelBrandID = f.FuelBrandId left join FuelType t on t.FuelTypeID = f.FuelTypeId "

    ''' <summary>
    ''' Every key and ID is sent as BigInt, matching the Long properties.
    ''' </summary>
    Private Shared Function Param(name As String, value As Long) As SqlParameter
        Return New SqlParameter(name, SqlDbType.BigInt) With {.Value = value}
    End Function

    ''' <summary>
    ''' The where text is appended after "where" and must name the parameter in p. The query reads
    ''' the base table only, so the rows carry only AssetFuelLog's own columns. No match gives an
    ''' empty list.
    ''' </summary>
    Private Shared Function SelectList(where As String, p As SqlParameter) As List(Of AssetFuelLog)
        Dim objs As New List(Of AssetFuelLog)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from AssetFuelLog where " & where, p)
        For Each row As DataRow In ds.Tables(0).Rows
            objs.Add(New AssetFuelLog(row))
        Next
        Return objs
    End Function

    ''' <summary>
    ''' Returns Nothing when no log has this ID.
    ''' </summary>
    Public Shared Function GetObject(ByVal AssetFuelLogID As Long) As AssetFuelLog
        Dim objs As List(Of AssetFuelLog) = SelectList("AssetFuelLogID=@AssetFuelLogID", Param("@AssetFuelLogID", AssetFuelLogID))
        Return objs.FirstOrDefault()
    End Function

    Public Shared Function getByFuelBrandID(ByVal FuelBrandID As Long) As List(Of AssetFuelLog)
        ' Returns the logs that refer to the brand, or an empty list when none do.
        Return SelectList("FuelBrandId=@FuelBrandId", Param("@FuelBrandId", FuelBrandID))
    End Function

    Public Shared Function getByFuelTypeID(ByVal FuelTypeID As Long) As List(Of AssetFuelLog)
        Return SelectList("FuelTypeId=@FuelTypeId", Param("@FuelTypeId", FuelTypeID))
    End Function

    Public Shared Sub delete(ByVal AssetFuelLogID As Long)
        ' Deletes by key only; an ID with no row leaves the table unchanged.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from AssetFuelLog where AssetFuelLogID=@AssetFuelLogID", Param("@AssetFuelLogID", AssetFuelLogID))
    End Sub

    ''' <summary>
    ''' Every asset's fuel log, newest first.
    ''' </summary>
    Public Shared Function SelectAll_WithAssetDetails() As DataTable
        ' In these rows the log's asset key is the IDAsset column, while AssetID holds the asset's
        ' own AssetID from Asset. The left joins keep a log whose asset, make, model, brand or
        ' type row is missing, with nulls in those names. In SQL Server, rows with a null FuelDate
        ' sort last under desc.
        Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, SelectWithDetails & "order by f.FuelDate desc", Nothing).Tables(0)
    End Function

    ''' <summary>
    ''' One asset's fuel log, newest first.
    ''' </summary>
    Public Shared Function SelectAll_WithDetails(ByVal AssetID As Long) As DataSet
        ' Returns the whole DataSet, with the rows in Tables(0). It filters on f.AssetID, the
        ' asset key, not on the AssetID column of the result.
        Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, SelectWithDetails & "where f.AssetID=@AssetID order by f.FuelDate desc", Param("@AssetID", AssetID))
    End Function

    ''' <summary>
    ''' Inserts (ID 0) or updates through save_AssetFuelLog, which works out LastReading and
    ''' ReadingCalc from the asset's earlier log; returns the key.
    ''' </summary>
    Public Shared Function Save(ByVal obj As AssetFuelLog, ByVal userId As Long) As Long
        ' Nullable properties without a value are sent as DBNull. TotalCost is sent as Money, and
        ' LastReading and ReadingCalc are not sent.
        Dim Params() As SqlParameter = {
            Param("@AssetFuelLogID", obj.AssetFuelLogID),
            Param("@AssetID", obj.AssetID),
            New SqlParameter("@FuelDate", SqlDbType.DateTime) With {.Value = If(obj.FuelDate.HasValue, CObj(obj.FuelDate.Value), DBNull.Value)},
            New SqlParameter("@CurrentReading", SqlDbType.Decimal) With {.Value = If(obj.CurrentReading.HasValue, CObj(obj.CurrentReading.Value), DBNull.Value)},
            New SqlParameter("@Litres", SqlDbType.Decimal) With {.Value = If(obj.Litres.HasValue, CObj(obj.Litres.Value), DBNull.Value)},
            New SqlParameter("@TotalCost", SqlDbType.Money) With {.Value = If(obj.TotalCost.HasValue, CObj(obj.TotalCost.Value), DBNull.Value)},
            New SqlParameter("@FuelBrandId", SqlDbType.BigInt) With {.Value = If(obj.FuelBrandId.HasValue, CObj(obj.FuelBrandId.Value), DBNull.Value)},
            New SqlParameter("@FuelTypeId", SqlDbType.BigInt) With {.Value = If(obj.FuelTypeId.HasValue, CObj(obj.FuelTypeId.Value), DBNull.Value)},
            New SqlParameter("@userId", SqlDbType.Int) With {.Value = userId}}
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_AssetFuelLog", Params)
        ' The procedure must return a row with an id column, or Rows(0) throws. The ! operator
        ' reads that column by name, and the Object is converted to Long on return.
        Return ds.Tables(0).Rows(0)!id
    End Function

End Class
