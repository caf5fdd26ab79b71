' Lists the labourers planned for one maintenance schedule with their names and estimated hours,
' by calling ProcPMSchedules in PM_LABOUR mode and mapping each returned row into a bindable list.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class PMSchedule_PMLabour
  Property LabourerID As Integer
  Property PMScheduleID As Integer
  Property Name As String
  Property EstHour As Double
  Sub New()

  End Sub
  Sub New(row As DataRow)
    ' Passing Nothing yields an entry with default values instead of an error.
    If row Is Nothing Then Exit Sub
    Utils.MapRow2Object(Of PMSchedule_PMLabour)(Me, row)
  End Sub
  Public Shared Function getScheduleLabour(PMScheduleID As Long) As ComponentModel.BindingList(Of PMSchedule_PMLabour)
    Dim coll As New ComponentModel.BindingList(Of PMSchedule_PMLabour)
    Dim params(1) As SqlClient.SqlParameter
    params(0) = New SqlClient.SqlParameter("@id", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = PMScheduleID
    params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
    params(1).Direction = ParameterDirection.Input
    params(1).Value = "PM_LABOUR"
    ' This is the same procedure and @id parameter the inventory lookup uses; only the mode string
    ' differs.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.StoredProcedure, "ProcPMSchedules", params)
    For Each row As DataRow In ds.Tables(0).Rows
      coll.Add(New PMSchedule_PMLabour(row))
    Next
    Return coll
  End Function

End Class
