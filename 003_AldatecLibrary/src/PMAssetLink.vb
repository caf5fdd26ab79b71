' Loads the links between one preventive-maintenance schedule and its assets, turning each
' matching PMAssetLink row into an object in a bindable list.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class PMAssetLink
  Property PMAssetLinkID As Integer
  Property PMScheduleID As Integer
  Property IDAsset As Integer

  Sub New()

  End Sub
  Sub New(row As DataRow)
    ' A Nothing row leaves the link at its default values.
    If row Is Nothing Then Exit Sub
    Utils.MapRow2Object(Of PMAssetLink)(Me, row)
  End Sub
  Public Shared Function getLinksByScheduleID(PMScheduleID As Long) As ComponentModel.BindingList(Of Aldatec.Library.PMAssetLink)
    Dim coll As New ComponentModel.BindingList(Of Aldatec.Library.PMAssetLink)
    Dim params(0) As SqlClient.SqlParameter
    params(0) = New SqlClient.SqlParameter("@PMScheduleID", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = PMScheduleID
    ' The schedule ID goes in as a parameter; if no rows match, the loop adds nothing and an empty
    ' list is returned.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.Text, "select * from PMAssetLink where PMScheduleID=@PMScheduleID", params)
    For Each row As DataRow In ds.Tables(0).Rows
      coll.Add(New Aldatec.Library.PMAssetLink(row))
    Next
    Return coll
  End Function

End Class
