' Models a preventive-maintenance alert row. Instances are filled from a DataRow, read back by
' key, and written through the save_PMAlert stored procedure. createAlerts1 asks ProcPMAlert to
' generate alerts without passing any alert data. GetObject and save both connect with the shared
' connection string from Utils.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class PMAlert
Property PMAlertId As Integer
Property PMScheduleID As Integer
Property RaisedOnDate As Nullable(Of Date)
Property ScheduledDate As Nullable(Of Date)
Property IDAsset As Integer
Property ScheduledMeter As Decimal?
Property isRemoved As Nullable(Of Boolean)
Property RemovedDate As Nullable(Of Date)
Property RemovedBy As Nullable(Of Integer)
''' <summary>
''' RemovedNote starts as an empty string rather than Nothing, so a new alert saves a blank note
''' unless one is set.
''' </summary>
Property RemovedNote As String = ""

Sub New(ByVal row As DataRow)

  ' A Nothing row leaves every property at its default instead of failing, so callers can build an
  ' empty alert this way.
  If row Is Nothing Then Exit Sub
  Utils.MapRow2Object(Of PMAlert)(Me, row)
End Sub
Public Shared Sub createAlerts1()
  Dim params(1) As SqlClient.SqlParameter
  params(0) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
  params(0).Direction = ParameterDirection.Input
  ' The mode value selects what ProcPMAlert does; only the procedure name and this mode are sent,
  ' and no result is read back.
  params(0).Value = "CREATE_ALERT"
  SqlHelper.ExecuteNonQuery(Utils.ConnectionString(), CommandType.StoredProcedure, "ProcPMAlert", params)
End Sub
Public Shared Function GetObject(PMAlertId As Long) As PMAlert
  Dim params(1) As SqlClient.SqlParameter
  params(0) = New SqlClient.SqlParameter("@PMAlertId", SqlDbType.BigInt)
  params(0).Direction = ParameterDirection.Input
  params(0).Value = PMAlertId
  ' The key is passed as a parameter in a plain text query; when no row matches the method returns
  ' Nothing, so callers must check before use.
  Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.Text, "select * from PMAlert where PMAlertId=@PMAlertId", params)
  If ds.Tables(0).Rows.Count > 0 Then
    Return New PMAlert(ds.Tables(0).Rows(0))
  Else
    Return Nothing
  End If
End Function
''' <summary>
''' Sends every property plus the caller's userId to save_PMAlert and returns the "id" column from
''' the first row of its first result table; an empty result raises an error rather than returning
''' zero.
''' </summary>
Public Shared Function save(obj As PMAlert, userId As Long) As Long
  Dim params(10) As SqlClient.SqlParameter
  params(0) = New SqlClient.SqlParameter("@PMAlertId", SqlDbType.BigInt)
  params(0).Direction = ParameterDirection.Input
  params(0).Value = obj.PMAlertId
  params(1) = New SqlClient.SqlParameter("@PMScheduleID", SqlDbType.BigInt)
  params(1).Direction = ParameterDirection.Input
  params(1).Value = obj.PMScheduleID
  params(2) = New SqlClient.SqlParameter("@RaisedOnDate", SqlDbType.DateTime)
  params(2).Direction = ParameterDirection.Input
  params(2).Value = obj.RaisedOnDate
  params(3) = New SqlClient.SqlParameter("@ScheduledDate", SqlDbType.DateTime)
  params(3).Direction = ParameterDirection.Input
  params(3).Value = obj.ScheduledDate
  params(4) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.BigInt)
  params(4).Direction = ParameterDirection.Input
  params(4).Value = obj.IDAsset
  params(5) = New SqlClient.SqlParameter("@ScheduledMeter", SqlDbType.Decimal)
  params(5).Direction = ParameterDirection.Input
  params(5).Value = obj.ScheduledMeter
  params(6) = New SqlClient.SqlParameter("@isRemoved", SqlDbType.Bit)
  params(6).Direction = ParameterDirection.Input
  params(6).Value = obj.isRemoved
  params(7) = New SqlClient.SqlParameter("@RemovedDate", SqlDbType.DateTime)
  params(7).Direction = ParameterDirection.Input
  ' An unset removal date, and below it an unset remover, is sent as DBNull.Value so the database
  ' stores SQL NULL for it.
  If obj.RemovedDate.HasValue Then
    params(7).Value = obj.RemovedDate.Value
  Else
    params(7).Value = DBNull.Value
  End If
  params(8) = New SqlClient.SqlParameter("@RemovedBy", SqlDbType.Int)
  params(8).Direction = ParameterDirection.Input
  If obj.RemovedBy.HasValue Then
    params(8).Value = obj.RemovedBy.Value
  Else
    params(8).Value = DBNull.Value
  End If

  params(9) = New SqlClient.SqlParameter("@RemovedNote", SqlDbType.NVarChar, 500)
  params(9).Direction = ParameterDirection.Input
  params(9).Value = obj.RemovedNote
  params(10) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
  params(10).Direction = ParameterDirection.Input
  params(10).Value = userId
  Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.StoredProcedure, "save_PMAlert", params)
  Return ds.Tables(0).Rows(0)("id")
End Function

End Class
