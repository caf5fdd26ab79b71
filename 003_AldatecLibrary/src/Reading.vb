Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

''' <summary>
''' Builds a Reading from a query row. A Nothing row makes it return early, which leaves the
''' defaults in place (0 for the ids and value, False for IsCurrent), so the caller gets an empty
''' object rather than an error.
''' </summary>
Public Class Reading
    ' Field: ReadingID [Int (Int)]
    Public Property ReadingID As Integer ' FIELD: readingid (pkColumn)

    ' Field: IDAsset [Int (Int)]
    Public Property IDAsset As Integer ' FIELD: idAsset
    ' Field: ReadingValue [Decimal (Decimal)]
    Public Property ReadingValue As Double ' FIELD: readingvalue
    ' Field: IsCurrent [Bit (Boolean)]
    Public Property IsCurrent As Boolean ' FIELD: iscurrent

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(row As DataRow)
        If row Is Nothing Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Looks up one reading by primary key with a parameterised text query. It maps only the first
    ''' row and returns Nothing when no row matches, so callers must check the result before using
    ''' it.
    ''' </summary>
    Public Shared Function GetObject(ByVal ReadingID As Long) As Reading
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@ReadingID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = ReadingID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Reading where ReadingID=@ReadingID ", prams)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Reading(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the first table of an unfiltered select unchanged, with every row and column of
    ''' Reading and no mapping to objects.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim d As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Reading ")
        Return d.Tables(0)
    End Function

    ''' <summary>
    ''' Sets the IsCurrent flag only on the row with the given ReadingID. Other readings of the same
    ''' asset keep whatever flag they already had, so clearing them is left to the caller.
    ''' </summary>
    Public Shared Sub updateCurrent(ReadingID As Long, IsCurrent As Boolean)
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@ReadingID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = ReadingID

        prams(1) = New SqlParameter("@IsCurrent", SqlDbType.Bit)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = IsCurrent

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update Reading set IsCurrent=@IsCurrent where ReadingID=@ReadingID", prams)
    End Sub

    ''' <summary>
    ''' Sends all four fields plus the acting user id to the save_Reading procedure and returns the
    ''' ID column of the first row it sends back. ReadingID is passed as it is, so whether a given
    ''' id inserts or updates depends on the procedure.
    ''' </summary>
    Public Shared Function Save(ByVal obj As Reading, userid As Integer) As Long
        Dim prams(4) As SqlParameter
        prams(0) = New SqlParameter("@ReadingID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = obj.ReadingID

        prams(1) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = obj.IDAsset

        ' ReadingValue is a Double on this class but goes out as SqlDbType.Decimal, so the
        ' provider converts it. getCurrentReading reads reading values back as Decimal.
        prams(2) = New SqlParameter("@ReadingValue", SqlDbType.Decimal)
        prams(2).Direction = ParameterDirection.Input
        prams(2).Value = obj.ReadingValue

        prams(3) = New SqlParameter("@IsCurrent", SqlDbType.Bit)
        prams(3).Direction = ParameterDirection.Input
        prams(3).Value = obj.IsCurrent

        prams(4) = New SqlParameter("@userId", SqlDbType.Int)
        prams(4).Direction = ParameterDirection.Input
        prams(4).Value = userid


        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_Reading", prams)
        ' If the procedure returns no row, the row indexer throws. If the ID is null, CLng throws.
        ' In neither case does the method return a value.
        Return CLng(ds.Tables(0).Rows(0).Item("ID"))

    End Function

    ''' <summary>
    ''' Deletes the row with the given key using a direct text command. If no row matches, nothing
    ''' is deleted and no error is raised.
    ''' </summary>
    Public Shared Sub delete(ByVal ReadingID As Long)
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@ReadingID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = ReadingID

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from Reading where ReadingID=@ReadingID", prams)
    End Sub

    ''' <summary>
    ''' Uses the same filter as readingByIDAssetAsObject but returns the DataTable untouched, for
    ''' callers that bind to rows directly.
    ''' </summary>
    Public Shared Function readingByIDAsset(IDAsset As Long) As DataTable
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Reading where IDAsset=@IDAsset", prams)
        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Maps each row of the asset's readings into a Reading. An asset with no readings gives an
    ''' empty list, never Nothing.
    ''' </summary>
    Public Shared Function readingByIDAssetAsObject(IDAsset As Long) As List(Of Reading)
        Dim tmp As New List(Of Reading)
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Reading where IDAsset=@IDAsset", prams)
        For Each row As DataRow In ds.Tables(0).Rows
            tmp.Add(New Reading(row))
        Next

        Return tmp

    End Function


    ''' <summary>
    ''' The procedure's result may hold several rows, but only the first is mapped into a Reading.
    ''' An empty result gives Nothing.
    ''' </summary>
    Public Shared Function SelectCurrentByIDAsset_WithDetails(IDAsset As Long) As Reading
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Reading_SelectCurrentByIDAsset_WithDetails", prams)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Reading(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    'get last reading
    Public Shared Function getLastReadingByAssetID(IDAsset As Long) As Reading
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset

        ' Here "last" means the highest ReadingValue, not the newest row. For example, readings of
        ' 120.5 and 98.0 on one asset return the 120.5 row. An asset with no readings gives
        ' Nothing.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select top 1 * from Reading where IDAsset=@IDAsset order by ReadingValue DESC", prams)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Reading(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function getCurrentReading(IDAsset As Long) As Decimal
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset


        prams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = "current_reading"


        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spAssets", prams)
        Return CDec(ds.Tables(0).Rows(0).Item("reading"))
    End Function

    ''' <summary>
    ''' Returns the whole DataSet so callers can reach every result set the procedure produces, not
    ''' only the first table.
    ''' </summary>
    Public Shared Function SelectAllByIDAsset_WithUserDetails(IDAsset As Long) As DataSet
        Dim prams(0) As SqlParameter
        prams(0) = New SqlParameter("@IDAsset", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = IDAsset

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Reading_SelectAllByIDAsset_WithUserDetails", prams)


        Return ds
    End Function
End Class
