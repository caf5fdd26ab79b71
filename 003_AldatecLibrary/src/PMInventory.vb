' Holds two shapes of schedule inventory data: PMInventory mirrors a planned-part row, and
' PMSchedule_PMInventory adds the item's code and description for display. Only the second loads
' itself, calling ProcPMSchedules in PM_INVENTORY mode for one schedule.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class PMInventory
  Property PMInventoryID As Integer
  Property PMScheduleID As Integer
  Property InventoryItemID As Integer
  Property EstQty As Double
  Sub New()

  End Sub
  Sub New(row As DataRow)
    If row Is Nothing Then Exit Sub
    Utils.MapRow2Object(Of PMInventory)(Me, row)
  End Sub

End Class

Public Class PMSchedule_PMInventory
  Property InventoryItemID As Integer
  Property PMScheduleID As Integer
  Property Code As String
  Property Description As String
  Property EstQty As Double
  Sub New()

  End Sub
  Sub New(row As DataRow)
    If row Is Nothing Then Exit Sub
    Utils.MapRow2Object(Of PMSchedule_PMInventory)(Me, row)
  End Sub

  Public Shared Function getScheduleInventory(PMScheduleID As Long) As ComponentModel.BindingList(Of PMSchedule_PMInventory)
    Dim coll As New ComponentModel.BindingList(Of PMSchedule_PMInventory)
    Dim params(1) As SqlClient.SqlParameter
    ' The procedure takes the schedule ID as @id and a @mode string; the same procedure returns
    ' labour rows when the mode is PM_LABOUR.
    params(0) = New SqlClient.SqlParameter("@id", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = PMScheduleID
    params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
    params(1).Direction = ParameterDirection.Input
    params(1).Value = "PM_INVENTORY"
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.StoredProcedure, "ProcPMSchedules", params)
    ' Each row of the first result table becomes one list entry; an empty result gives an empty
    ' list.
    For Each row As DataRow In ds.Tables(0).Rows
      coll.Add(New PMSchedule_PMInventory(row))
    Next
    Return coll
  End Function


End Class
