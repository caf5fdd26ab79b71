' Describes trigger types and reads them straight from the TriggerType table as untyped
' DataTables, either all rows or only those for one TypeID.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class TriggerType
  Property TriggerTypeID As Integer
  Property TriggerCode As String
  Property TriggerDescription As String
  Property TypeID As Integer
  Sub New(ByVal row As DataRow)
    Utils.MapRow2Object(Of TriggerType)(Me, row)
  End Sub
  Sub New()

  End Sub
  Public Shared Function getAll() As DataTable
    ' No parameters are needed, so Nothing is passed in place of a parameter array.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.Text, "select * from TriggerType ", Nothing)
    Return ds.Tables(0)
  End Function
  Public Shared Function getAll(TypeId As Long) As DataTable
    Dim params(1) As SqlClient.SqlParameter
    params(0) = New SqlClient.SqlParameter("@TypeID", SqlDbType.BigInt)
    params(0).Direction = ParameterDirection.Input
    params(0).Value = TypeId
    ' Rows are filtered by TypeID through a parameter; an unmatched ID returns an empty table.
    Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString(), CommandType.Text, "select * from TriggerType where TypeID=@TypeID", params)
    Return ds.Tables(0)
  End Function

End Class
