' Holds one asset-type link for an instruction template and saves it through a stored procedure,
' while the DataRow constructor turns rows read elsewhere into instances.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class InstructionTemplateAssetType
  Property Id As Long

  Property JitID As Long

  Property AssetType As Integer

  Sub New()
  End Sub

  Sub New(ByVal row As DataRow)
    Utils.MapRow2Object(Of InstructionTemplateAssetType)(Me, row)
  End Sub

  Public Shared Function save(obj As InstructionTemplateAssetType, userId As Long) As Long
    Dim params(2) As SqlClient.SqlParameter
    params(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = obj.Id

    params(1) = New SqlClient.SqlParameter("@JitID", SqlDbType.BigInt)
    params(1).Direction = ParameterDirection.Input
    params(1).Value = obj.JitID

    params(2) = New SqlClient.SqlParameter("@AssetType", SqlDbType.BigInt)
    params(2).Direction = ParameterDirection.Input
    params(2).Value = obj.AssetType
    ' save sends Id, JitID and AssetType to save_InstructionTemplateAssetType and returns the "id"
    ' column of the first row it hands back, so it throws if the procedure returns no row.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.StoredProcedure, "save_InstructionTemplateAssetType", params)
    Return ds.Tables(0).Rows(0)("id")
  End Function
End Class
