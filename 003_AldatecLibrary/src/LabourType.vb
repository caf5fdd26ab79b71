' Reads and writes rows of the LabourType table, turning each DataRow into a LabourType through
' Utils.MapRow2Object in the DataRow constructor. Reads and delete run inline SQL through
' SqlHelper against the shared ConnectionString. Save calls the save_LabourType stored procedure
' and returns the id it reports. Every method is Shared and opens its own command, so no state is
' kept between calls.
Imports System.ComponentModel.DataAnnotations
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class LabourType
    Public Sub New()
    End Sub
    Public Property LabourTypeID As Integer
    ''' <summary>
    ''' The length limits match the NVarChar sizes that save uses (10 and 100). Checking them before
    ''' calling save keeps longer values from being cut to the parameter size.
    ''' </summary>
    <StringLength(10)>
    Public Property Code As String
    <StringLength(100)>
    Public Property Description As String
    Public Property HourlyRate As Double?
    ''' <summary>
    ''' Each row from the select * queries below comes through here, and Utils.MapRow2Object fills
    ''' the properties from its columns.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of LabourType)(Me, row)
    End Sub
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString,
                        CommandType.Text, "select * from LabourType ")
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Returns Nothing when no row matches. If several rows matched, only the first would be used.
    ''' </summary>
    Public Shared Function GetObject(LabourTypeID As Long) As LabourType
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@LabourTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = LabourTypeID
        Dim retval As LabourType
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from LabourType where LabourTypeID=@LabourTypeID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            retval = New LabourType(ds.Tables(0).Rows(0))
        Else
            retval = Nothing
        End If
        Return retval
    End Function
    Public Shared Function getAllAsObjects() As List(Of LabourType)
        Dim retval As New List(Of LabourType)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from LabourType  ")
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New LabourType(row))
        Next
        Return retval
    End Function
    ''' <summary>
    ''' The affected-row count from ExecuteNonQuery is discarded, so deleting an id that does not
    ''' exist raises no error.
    ''' </summary>
    Public Shared Sub delete(LabourTypeID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@LabourTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = LabourTypeID
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from LabourType where LabourTypeID=@LabourTypeID", params)
    End Sub
    ''' <summary>
    ''' The procedure receives every field plus userId. The method then reads column id from the
    ''' first row of the first result set, so save_LabourType must return such a row, or Rows(0)
    ''' throws.
    ''' </summary>
    Public Shared Function save(obj As LabourType, userId As Long) As Long
        Dim params(4) As SqlParameter
        params(0) = New SqlParameter("@LabourTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.LabourTypeID
        params(1) = New SqlParameter("@Code", SqlDbType.NVarChar, 10)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.Code
        params(2) = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.Description
        params(3) = New SqlParameter("@HourlyRate", SqlDbType.Float)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.HourlyRate
        ' userId is a Long but is sent as Int, so it must fit the Int32 range.
        params(4) = New SqlParameter("@userId", SqlDbType.Int)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = userId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_LabourType", params)
        Return ds.Tables(0).Rows(0)("id")
    End Function
End Class
