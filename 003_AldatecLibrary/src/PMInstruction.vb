' Represents one instruction step of a maintenance schedule and loads all steps for a schedule
' from the PMInstruction table into a bindable list.
Imports System.Data.SqlClient
Imports System.ComponentModel.DataAnnotations
Imports Microsoft.ApplicationBlocks.Data
Public Class PMInstruction
  Property PMInstructionID As Integer
  Property PMScheduleID As Integer
  Property SeqNo As Integer = 0

  ''' <summary>
  ''' These annotations require a description of at most 200 characters, but they take effect only
  ''' where a DataAnnotations validator checks the object.
  ''' </summary>
  <Required>
  <StringLength(200)>
  Property Description As String = ""
  Sub New()

  End Sub
  Sub New(row As DataRow)
    Utils.MapRow2Object(Of PMInstruction)(Me, row)
  End Sub
  Public Shared Function getAllByScheduleID(PMScheduleID As Long) As ComponentModel.BindingList(Of PMInstruction)
    Dim coll As New ComponentModel.BindingList(Of PMInstruction)
    Dim params(1) As SqlClient.SqlParameter
    params(0) = New SqlClient.SqlParameter("@PMScheduleID", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = PMScheduleID
    ' The query has no ORDER BY, so rows come back in whatever order the database yields; SeqNo is
    ' loaded but not used for sorting here.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.Text, "select * from PMInstruction where PMScheduleID=@PMScheduleID", params)
    For Each row As DataRow In ds.Tables(0).Rows
      coll.Add(New PMInstruction(row))
    Next
    Return coll
  End Function

End Class
