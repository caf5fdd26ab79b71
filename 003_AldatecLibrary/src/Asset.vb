' Holds one asset record, mapped to the Asset table through data annotations, together with shared
' methods that read and write assets through SqlHelper using Utils.ConnectionString. Many calls go
' to the stored procedure spAssets, and a @Mode string picks the operation. Other calls use inline
' SQL or their own procedures. Results come back as raw DataTables or DataSets, or as Asset
' objects built by the DataRow constructor. save sends most properties to save_Asset and returns
' the stored id. ImportFuelLog stages parsed fuel rows in a table before spImportFuelLog processes
' them.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports Microsoft.ApplicationBlocks.Data

Public Class Asset

    <Key>
    Public Property IDAsset As Integer
    Public Property ExternalRefID As Integer?
    Public Property MachineID As Integer
    ''' <summary>
    ''' Required label of at most 20 characters; SelectAllAssetsByMachineID shows it, sometimes
    ''' prefixed by the machine name.
    ''' </summary>
    <Required>
    <StringLength(20)>
    Public Property AssetID As String
    Public Property MakeID As Integer
    Public Property ModelID As Integer
    Public Property Year As Integer?
    <StringLength(20)>
    Public Property Capacity As String
    ''' <summary>
    ''' Stored as SQL numeric and nullable; save sends DBNull when it has no value.
    ''' </summary>
    <Column(TypeName:="numeric")>
    Public Property Reading As Decimal?
    <StringLength(10)>
    Public Property Rego As String
    <StringLength(20)>
    Public Property Serial As String
    <StringLength(1024)>
    Public Property Description As String
    Public Property Operated As Boolean
    Public Property NonOperated As Boolean
    Public Property OutOfService As Boolean
    Public Property PurchaseDate As Date?
    Public Property PurchaseCost As Double?
    Public Property WarrantyStart As Date?
    Public Property WarrantyFinish As Date?
    Public Property UpdatedBy As Integer
    Public Property LastUpdated As Date
    ''' <summary>
    ''' Row-version column marked as a concurrency token; save does not send it, so the database
    ''' alone maintains it.
    ''' </summary>
    <Timestamp>
    <Column(TypeName:="timestamp")>
    <MaxLength(8)>
    Public Property UpdateVer As Byte()
    Public Property SupplierID As Integer?
    <StringLength(100)>
    Public Property OperatorDriver As String
    <StringLength(100)>
    Public Property RegisteredEntity As String
    ''' <summary>
    ''' Stored as a SQL date, so any time part is not kept.
    ''' </summary>
    <Column(TypeName:="date")>
    Public Property DateAdded As Date?
    Public Property AddedBy As Integer?
    <StringLength(255)>
    Public Property GPSIdentifier As String
    Public Property Archived As Boolean?
    Public Property HealthStatus As Integer
    ''' <summary>
    ''' Has no length attribute and is not among save's parameters, so changes made to it here are
    ''' never written back.
    ''' </summary>
    Public Property MachineName As String
    Public Property AssetTags As String
    ''' <summary>
    ''' Unlike Reading this is not nullable, so save always sends a number, 0 for a new object.
    ''' </summary>
    Public Property SecondReading As Decimal


    ''' <summary>
    ''' Copies the row's columns onto the properties through Utils.MapRow2Object; every method here
    ''' that returns Asset objects builds them this way.
    ''' </summary>
    Public Sub New(row As DataRow)
        Utils.MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Leaves every property at its default, so IDAsset is 0 until a saved value is loaded.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Reads the whole Asset table with no filter and returns the first result table.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim prms() As SqlClient.SqlParameter = Nothing
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [Asset] ", prms)
        getAll = ds.Tables(0)
    End Function

    Public Shared Function getAssetsForGPS() As DataTable
        Dim assets As New List(Of Asset)
        ' VB array bounds are upper indexes, so this array has two slots, but only slot 0 is
        ' filled and the call carries just @Mode.
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = "has_gps"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)


        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Returns True or throws: a blocked delete reaches the caller as the exception from
    ''' ExecuteNonQuery, never as False, so callers must catch it to learn the answer.
    ''' </summary>
    Public Shared Function canDelete(Id As Integer) As Boolean
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = "can_delete"

        prms(1) = New SqlClient.SqlParameter("@Id", SqlDbType.Int)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = Id

        ' The procedure raises an error for an asset used in jobs, so getting here means it can go.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)
        Return True

    End Function

    ''' <summary>
    ''' Same call pattern as getAssetsForGPS but with mode "for_gps", and the rows are turned into
    ''' Asset objects; an empty result gives an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function getAssetsHasGPSOnly() As List(Of Asset)
        Dim assets As New List(Of Asset)
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = "for_gps"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)

        For Each row As DataRow In ds.Tables(0).Rows
            assets.Add(New Asset(row))
        Next

        Return assets
    End Function

    ''' <summary>
    ''' MachineIDs travels as one VarChar value, so spAssets decides how the string is split. Id is
    ''' sent as 0 when omitted, and the procedure decides what 0 selects.
    ''' </summary>
    Public Shared Function getAssetForMainScreen(MachineIDs As String, Optional Id As Long = 0) As DataTable
        Dim prms(2) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = "Assets"

        prms(1) = New SqlClient.SqlParameter("@MachineIDs", SqlDbType.VarChar)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = MachineIDs

        prms(2) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prms(2).Direction = Data.ParameterDirection.Input
        prms(2).Value = Id

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)

        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Returns the whole DataSet, so every result set from spAssets reaches the caller. Most other
    ''' methods here return only Tables(0).
    ''' </summary>
    Public Shared Function SelectAll_By_SupplierIDs(SupplierIDs As String) As DataSet
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = "by_supplier_ids"

        prms(1) = New SqlClient.SqlParameter("@SupplierIDs", SqlDbType.VarChar)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = SupplierIDs

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)

        Return ds
    End Function

    Public Shared Function Duplicate(IDAsset As Long, UserID As Long) As Integer
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.BigInt, 0)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = IDAsset

        prms(1) = New SqlClient.SqlParameter("@User", SqlDbType.BigInt, 0)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = UserID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)
        Duplicate = ds.Tables(0).Rows(0)("IDAsset")
    End Function


    ''' <summary>
    ''' Parameterised text query; returns Nothing when no row matches, so callers must check before
    ''' use.
    ''' </summary>
    Public Shared Function GetObject(IDAsset As Long) As Asset
        Dim prms(1) As SqlClient.SqlParameter
        prms(0) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = IDAsset
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Asset where IDAsset=@IDAsset ", prms)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Asset(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Joins Asset to Job on IDAsset and takes only the first row. Returns Nothing when the job
    ''' does not exist or its IDAsset matches no asset.
    ''' </summary>
    Public Shared Function getBookingAsset(JobID As Long) As Asset
        Dim prms(1) As SqlClient.SqlParameter
        prms(0) = New SqlClient.SqlParameter("@JobID", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = JobID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select v.* from Asset v Inner Join Job v1 on v.IDAsset=v1.IDAsset where v1.JobID=@JobID ", prms)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Asset(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Passes the reading, the user and the AddReading flag to spAssets under mode
    ''' "update_reading". How the flag changes the stored value is decided by the procedure.
    ''' </summary>
    Public Shared Sub updateReading(IDAsset As Long, reading As Decimal, userId As Integer, addreading As Boolean)
        Dim prms(4) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = IDAsset

        prms(1) = New SqlClient.SqlParameter("@reading", SqlDbType.Decimal)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = reading

        prms(2) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prms(2).Direction = Data.ParameterDirection.Input
        prms(2).Value = "update_reading"

        prms(3) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prms(3).Direction = Data.ParameterDirection.Input
        prms(3).Value = userId

        prms(4) = New SqlClient.SqlParameter("@AddReading", SqlDbType.Bit)
        prms(4).Direction = Data.ParameterDirection.Input
        prms(4).Value = addreading

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prms)

    End Sub


    ''' <summary>
    ''' Calls Asset_Delete directly without going through canDelete, so callers wanting that check
    ''' must call canDelete first.
    ''' </summary>
    Public Shared Sub delete(IDAsset As Long)
        Dim prms(0) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@IdAsset", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = IDAsset

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "Asset_Delete", prms)
    End Sub

    ''' <summary>
    ''' The Integer machineID is sent as BigInt. includeArchive goes through as a bit for
    ''' Asset_GetByMachineID to apply.
    ''' </summary>
    Public Shared Function getByMachineID(machineID As Integer, includeArchive As Boolean) As List(Of Asset)
        Dim assets As New List(Of Asset)
        Dim prms(1) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@MachineID", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = machineID

        prms(1) = New SqlClient.SqlParameter("@includeArchive", SqlDbType.Bit)
        prms(1).Direction = Data.ParameterDirection.Input
        prms(1).Value = includeArchive

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "Asset_GetByMachineID", prms)

        For Each row As DataRow In ds.Tables(0).Rows
            assets.Add(New Asset(row))
        Next

        Return assets

    End Function

    ''' <summary>
    ''' Steps run in order: clear the staging table, fetch its schema, build parsed rows, bulk-copy
    ''' them, then run spImportFuelLog. A failure at any step stops the later ones.
    ''' </summary>
    Public Shared Sub ImportFuelLog(source As DataTable)
        ' Truncating first means the staging table holds only this import. If a later step fails,
        ' the rows written so far stay there until the next import.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "Truncate table AssetFuelLog_import", Nothing)

        ' After the truncate this returns no rows but carries the table's columns, so NewRow
        ' creates rows shaped like the destination.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from AssetFuelLog_import", Nothing)

        ' Each source row must have the columns Rego, Date, Reading, Litres, Cost, Brand and "Fuel
        ' Type"; reading a missing column throws.
        For Each sourceRow As DataRow In source.Rows

            Dim row As DataRow = ds.Tables(0).NewRow
            row("Rego") = sourceRow("Rego")
            Dim fuelDate As Date? = Nothing
            If (Not DBNull.Value.Equals(sourceRow("Date"))) Then
                Dim parsedDate As Date
                If Date.TryParse(sourceRow("Date"), parsedDate) Then fuelDate = parsedDate
            End If
            ' A null or unparseable date falls back to today's date with no time; for example, a
            ' cell holding "n/a" is stored as today.
            If Not fuelDate.HasValue Then fuelDate = Now.Date
            row("FuelDate") = fuelDate
            Dim num As Decimal = 0
            If (Not DBNull.Value.Equals(sourceRow("Reading"))) Then
                ' On a failed parse TryParse sets num to 0, so text such as "abc" is stored as a
                ' reading of 0.
                Decimal.TryParse(sourceRow("Reading"), num)
            End If
            row("Reading") = num

            ' The reset is needed because TryParse is skipped for a DBNull cell; without it num
            ' would keep the previous column's value.
            num = 0
            If (Not DBNull.Value.Equals(sourceRow("Litres"))) Then
                Decimal.TryParse(sourceRow("Litres"), num)
            End If
            row("Litres") = num

            num = 0
            If (Not DBNull.Value.Equals(sourceRow("Cost"))) Then
                Decimal.TryParse(sourceRow("Cost"), num)
            End If
            row("Cost") = num
            ' Brand and FuelType default to an empty string, so the staging rows never carry null
            ' for these.
            row("Brand") = ""
            If (Not DBNull.Value.Equals(sourceRow("Brand"))) Then
                row("Brand") = sourceRow("Brand")
            End If
            row("FuelType") = ""
            ' The source column name contains a space, but the staging column does not.
            If (Not DBNull.Value.Equals(sourceRow("Fuel Type"))) Then
                row("FuelType") = sourceRow("Fuel Type")
            End If
            ds.Tables(0).Rows.Add(row)
        Next

        ' Every column of the fetched staging schema maps to the column of the same name, so all
        ' built values are copied.
        Dim bc As New SqlHelper.BulkCopy(Utils.ConnectionString) With {.DestinationTableName = "AssetFuelLog_import"}
        For Each sourceColumn As DataColumn In ds.Tables(0).Columns
            bc.ColumnMappings.Add(sourceColumn.ColumnName, sourceColumn.ColumnName)
        Next
        ' The timeout is in seconds, and 999999 is about 11.6 days, so large imports are not cut
        ' off in practice.
        bc.BulkCopyTimeout = 999999
        ' Finally closes the copier even when WriteToServer throws. The exception still
        ' propagates, so spImportFuelLog does not run.
        Try
            bc.WriteToServer(ds.Tables(0))
        Finally
            bc.Close()
        End Try
        bc = Nothing

        ' Import asset fuel log
        Dim prms(0) As SqlClient.SqlParameter
        prms(0) = New SqlClient.SqlParameter("@userId", SqlDbType.Int, 4)
        prms(0).Direction = Data.ParameterDirection.Input
        ' The user comes from the global GlobalApp.UsUserID, not from a parameter, so that global
        ' must be set before an import.
        prms(0).Value = GlobalApp.UsUserID

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spImportFuelLog", prms)
    End Sub

    ''' <summary>
    ''' Runs UpdateAssetReading through ExecuteDataset and discards any returned data; the call is
    ''' made only for its effect.
    ''' </summary>
    Public Shared Sub UpdateAssetReading(IDAsset As Integer)
        Dim prms(0) As SqlClient.SqlParameter
        prms(0) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.Int)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = IDAsset

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UpdateAssetReading", prms)
    End Sub

    ''' <summary>
    ''' Any MachineID of 0 or below becomes 0, which the SQL treats as every machine. For 0 the
    ''' label is MachineName + " - " + AssetID; for 5 only machine 5's assets come back with the
    ''' bare AssetID. The inner join drops assets whose MachineID has no Machine row.
    ''' </summary>
    Public Shared Function SelectAllAssetsByMachineID(MachineID As Integer) As System.Data.DataSet
        Dim prms(0) As SqlClient.SqlParameter
        prms(0) = New SqlClient.SqlParameter("@MachineID", SqlDbType.Int, 0)
        prms(0).Direction = Data.ParameterDirection.Input
        If MachineID > 0 Then
            prms(0).Value = MachineID
        Else
            prms(0).Value = 0
        End If
        Dim strSQL As String = "select v.IDAsset, case when @MachineId=0 then v1.MachineName+ ' - ' + v.AssetID else v.AssetID end as AssetID " &
" from Asset v inner join Machine v1 on v.MachineId = v1.MachineID" &
" where (v.MachineID=@MachineID or @MachineID <=0 ) order by MachineName, v.AssetID "


        Dim ds As System.Data.DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, strSQL, prms)


        Return ds
    End Function

    ''' <summary>
    ''' Calls a procedure with no parameters and returns every result set it produces.
    ''' </summary>
    Public Shared Function SelectAll_WithDetails() As DataSet
        Dim ds As System.Data.DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Asset_SelectAll_WithDetails", Nothing)

        Return ds
    End Function

    ''' <summary>
    ''' Fills one parameter per saved property and calls save_Asset. It returns the "id" column of
    ''' the first row of the first result table, so an empty result throws.
    ''' </summary>
    Public Shared Function save(obj As Asset, userId As Long) As Long
        Dim prms(27) As SqlClient.SqlParameter

        prms(0) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.BigInt)
        prms(0).Direction = Data.ParameterDirection.Input
        prms(0).Value = obj.IDAsset

        prms(1) = New SqlClient.SqlParameter("@ExternalRefID", SqlDbType.BigInt)
        prms(1).Direction = Data.ParameterDirection.Input
        ' Nullable properties without a value are sent as DBNull so the column is stored as NULL;
        ' the same pattern repeats below.
        If (obj.ExternalRefID.HasValue) Then
            prms(1).Value = obj.ExternalRefID.Value
        Else
            prms(1).Value = DBNull.Value
        End If

        prms(2) = New SqlClient.SqlParameter("@MachineID", SqlDbType.BigInt)
        prms(2).Direction = Data.ParameterDirection.Input
        prms(2).Value = obj.MachineID

        prms(3) = New SqlClient.SqlParameter("@AssetID", SqlDbType.VarChar, 100)
        prms(3).Direction = Data.ParameterDirection.Input
        prms(3).Value = obj.AssetID

        prms(4) = New SqlClient.SqlParameter("@MakeID", SqlDbType.Int)
        prms(4).Direction = Data.ParameterDirection.Input
        prms(4).Value = obj.MakeID

        prms(5) = New SqlClient.SqlParameter("@ModelID", SqlDbType.Int)
        prms(5).Direction = Data.ParameterDirection.Input
        prms(5).Value = obj.ModelID

        prms(6) = New SqlClient.SqlParameter("@Year", SqlDbType.Int)
        prms(6).Direction = Data.ParameterDirection.Input
        If (obj.Year.HasValue) Then
            prms(6).Value = obj.Year.Value
        Else
            prms(6).Value = DBNull.Value
        End If

        prms(7) = New SqlClient.SqlParameter("@Capacity", SqlDbType.VarChar, 20)
        prms(7).Direction = Data.ParameterDirection.Input
        prms(7).Value = obj.Capacity

        prms(8) = New SqlClient.SqlParameter("@Reading", SqlDbType.Decimal)
        prms(8).Direction = Data.ParameterDirection.Input
        If (obj.Reading.HasValue) Then
            prms(8).Value = obj.Reading.Value
        Else
            prms(8).Value = DBNull.Value
        End If


        prms(9) = New SqlClient.SqlParameter("@Rego", SqlDbType.VarChar, 20)
        prms(9).Direction = Data.ParameterDirection.Input
        prms(9).Value = obj.Rego

        prms(10) = New SqlClient.SqlParameter("@Serial", SqlDbType.VarChar, 100)
        prms(10).Direction = Data.ParameterDirection.Input
        prms(10).Value = obj.Serial

        prms(11) = New SqlClient.SqlParameter("@Description", SqlDbType.VarChar, 1024)
        prms(11).Direction = Data.ParameterDirection.Input
        prms(11).Value = obj.Description

        prms(12) = New SqlClient.SqlParameter("@Operated", SqlDbType.Bit)
        prms(12).Direction = Data.ParameterDirection.Input
        prms(12).Value = obj.Operated

        prms(13) = New SqlClient.SqlParameter("@NonOperated", SqlDbType.Bit)
        prms(13).Direction = Data.ParameterDirection.Input
        prms(13).Value = obj.NonOperated

        prms(14) = New SqlClient.SqlParameter("@OutOfService", SqlDbType.Bit)
        prms(14).Direction = Data.ParameterDirection.Input
        prms(14).Value = obj.OutOfService

        prms(15) = New SqlClient.SqlParameter("@PurchaseDate", SqlDbType.DateTime)
        prms(15).Direction = Data.ParameterDirection.Input
        If (obj.PurchaseDate.HasValue) Then
            prms(15).Value = obj.PurchaseDate.Value
        Else
            prms(15).Value = DBNull.Value
        End If

        ' PurchaseCost is a Double but is sent as a Decimal parameter, and SqlClient converts the
        ' value.
        prms(16) = New SqlClient.SqlParameter("@PurchaseCost", SqlDbType.Decimal)
        prms(16).Direction = Data.ParameterDirection.Input
        If (obj.PurchaseCost.HasValue) Then
            prms(16).Value = obj.PurchaseCost.Value
        Else
            prms(16).Value = DBNull.Value
        End If

        prms(17) = New SqlClient.SqlParameter("@WarrantyStart", SqlDbType.DateTime)
        prms(17).Direction = Data.ParameterDirection.Input
        If (obj.WarrantyStart.HasValue) Then
            prms(17).Value = obj.WarrantyStart.Value
        Else
            prms(17).Value = DBNull.Value
        End If

        prms(18) = New SqlClient.SqlParameter("@WarrantyFinish", SqlDbType.DateTime)
        prms(18).Direction = Data.ParameterDirection.Input
        If (obj.WarrantyFinish.HasValue) Then
            prms(18).Value = obj.WarrantyFinish.Value
        Else
            prms(18).Value = DBNull.Value
        End If

        prms(19) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.BigInt)
        prms(19).Direction = Data.ParameterDirection.Input
        If (obj.SupplierID.HasValue) Then
            prms(19).Value = obj.SupplierID.Value
        Else
            prms(19).Value = DBNull.Value
        End If

        prms(20) = New SqlClient.SqlParameter("@OperatorDriver", SqlDbType.NVarChar, 255)
        prms(20).Direction = Data.ParameterDirection.Input
        prms(20).Value = obj.OperatorDriver

        prms(21) = New SqlClient.SqlParameter("@RegisteredEntity", SqlDbType.NVarChar, 255)
        prms(21).Direction = Data.ParameterDirection.Input
        prms(21).Value = obj.RegisteredEntity


        prms(22) = New SqlClient.SqlParameter("@GPSIdentifier", SqlDbType.NVarChar, 255)
        prms(22).Direction = Data.ParameterDirection.Input
        prms(22).Value = obj.GPSIdentifier

        prms(23) = New SqlClient.SqlParameter("@Archived", SqlDbType.Bit)
        prms(23).Direction = Data.ParameterDirection.Input
        ' Archived is nullable but is assigned directly, without the DBNull branch used for the
        ' other nullable properties.
        prms(23).Value = obj.Archived

        prms(24) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prms(24).Direction = Data.ParameterDirection.Input
        prms(24).Value = userId

        prms(25) = New SqlClient.SqlParameter("@HealthStatus", SqlDbType.Int)
        prms(25).Direction = Data.ParameterDirection.Input
        prms(25).Value = obj.HealthStatus

        prms(26) = New SqlClient.SqlParameter("@AssetTags", SqlDbType.VarChar)
        prms(26).Direction = Data.ParameterDirection.Input
        prms(26).Value = obj.AssetTags

        ' SecondReading is not nullable, so it is always sent as a number.
        prms(27) = New SqlClient.SqlParameter("@SecondReading", SqlDbType.Decimal)
        prms(27).Direction = Data.ParameterDirection.Input
        prms(27).Value = obj.SecondReading

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_Asset", prms)

        ' The id comes back as an Object and is implicitly converted to the Long return type.
        Return ds.Tables(0).Rows(0)("id")
    End Function


End Class
