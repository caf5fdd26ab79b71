' Loads, lists, saves, reorders and deletes rows of the Machine table, building each Machine from
' a DataRow through Utils.MapRow2Object. Lists come in three forms: a raw DataTable sorted by
' MachineName, an unsorted object list, and the object list returned by the
' Machine_SelectAll_HasAsset procedure. Save passes the editable fields to save_Machine and
' returns its id, while updateDisplayOrder changes only the ordering column. The job-link count is
' returned as an untouched DataSet for callers to read.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class Machine
    Public Property MachineID As Integer
    Public Property ExternalRefID As Integer?
    <Required, StringLength(255)>
    Public Property MachineName As String
    <Required, StringLength(20)>
    Public Property Abbreviation As String
    Public Property HasSizes As Boolean
    Public Property DisplayOrder As Integer?
    Public Property LastUpdated As Date
    Public Property UpdatedBy As Integer
    ''' <summary>
    ''' This row-version value is filled only when a row is loaded. Save sends neither this,
    ''' LastUpdated nor UpdatedBy.
    ''' </summary>
    <Column(TypeName:="timestamp"), MaxLength(8), Timestamp>
    Public Property UpdateVer() As Byte()

    ''' <summary>
    ''' A Nothing row yields an instance that keeps all default values. The class has no
    ''' parameterless constructor, so this is the only way to build an empty Machine.
    ''' </summary>
    Sub New(ByVal row As DataRow)
        If row Is Nothing Then Exit Sub
        Utils.MapRow2Object(Of Machine)(Me, row)
    End Sub
    ''' <summary>
    ''' Unlike getAllAsObjects, this result is ordered by MachineName.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString,
                        CommandType.Text, "select * from Machine order by MachineName ")
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Which machines are included is decided by Machine_SelectAll_HasAsset; this method only maps
    ''' each returned row.
    ''' </summary>
    Public Shared Function SelectAllMachine_HasAsset() As List(Of Machine)
        Dim retval As New List(Of Machine)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString,
                       CommandType.StoredProcedure, "Machine_SelectAll_HasAsset")
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New Machine(row))
        Next
        Return retval
    End Function

    Public Shared Function getAllAsObjects() As List(Of Machine)
        Dim retval As New List(Of Machine)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Machine  ")
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New Machine(row))
        Next
        Return retval
    End Function
    ''' <summary>
    ''' Returns Nothing when no row matches. Only the first row is used.
    ''' </summary>
    Public Shared Function GetObject(MachineID As Long) As Machine
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID
        Dim retval As Machine
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Machine where MachineID=@MachineID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            retval = New Machine(ds.Tables(0).Rows(0))
        Else
            retval = Nothing
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Checks for links in Job Table
    ''' </summary>
    Public Shared Function CountJobsByMachineID(MachineID As Long) As DataSet
        ' The whole DataSet is returned unread. Its tables and columns are whatever
        ' CSP__Machine_CountJobsByMachineID produces.
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__Machine_CountJobsByMachineID", params)
        Return ds
    End Function

    ''' <summary>
    ''' Removes the row without checking job links. The affected-row count is discarded, so a
    ''' missing id goes unnoticed.
    ''' </summary>
    Public Shared Sub delete(MachineID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from [Machine] where MachineID=@MachineID", params)
    End Sub
    Public Shared Function save(obj As Machine, userId As Long) As Long
        Dim params(6) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.MachineID
        params(1) = New SqlParameter("@ExternalRefID", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        ' When no external reference is set, DBNull.Value is sent so the procedure receives SQL
        ' NULL.
        If obj.ExternalRefID.HasValue Then
            params(1).Value = obj.ExternalRefID.Value
        Else
            params(1).Value = DBNull.Value
        End If
        params(2) = New SqlParameter("@MachineName", SqlDbType.NVarChar, 255)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.MachineName
        params(3) = New SqlParameter("@Abbreviation", SqlDbType.NVarChar, 20)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.Abbreviation
        params(4) = New SqlParameter("@HasSizes", SqlDbType.Bit)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = obj.HasSizes
        params(5) = New SqlParameter("@DisplayOrder", SqlDbType.Int)
        params(5).Direction = ParameterDirection.Input
        ' CObj gives both branches the type Object, so the If operator can return either an
        ' Integer or DBNull.Value.
        params(5).Value = If(obj.DisplayOrder.HasValue, CObj(obj.DisplayOrder.Value), DBNull.Value)
        ' userId is sent as Int, so values outside the Int32 range fail when the command runs.
        params(6) = New SqlParameter("@userId", SqlDbType.Int)
        params(6).Direction = ParameterDirection.Input
        params(6).Value = userId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Machine", params)
        ' The procedure must return at least one row with an id column; otherwise Rows(0) throws.
        Return ds.Tables(0).Rows(0)("id")
    End Function
    ''' <summary>
    ''' Writes only DisplayOrder through inline SQL and leaves the other columns as they are. Unlike
    ''' in save, the value here cannot be NULL.
    ''' </summary>
    Public Shared Sub updateDisplayOrder(MachineID As Long, DisplayOrder As Integer)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID
        params(1) = New SqlParameter("@DisplayOrder", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = DisplayOrder
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "update [Machine] set DisplayOrder=@DisplayOrder where MachineID=@MachineID", params)
    End Sub
End Class
