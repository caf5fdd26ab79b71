Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Namespace DAL
''' <summary>
''' Runs one stored procedure that fetches a DataSet for a record Id and tag string, using the
''' shared connection string.
''' </summary>
Public Class ProcessTemplateDataFunctions


    Public Shared Function getDataOfTableTag(ByVal Id As Long, ByVal Tag As String) As DataSet
        ' Upper bound 1 gives two slots, one for each procedure parameter.
        Dim args() As SqlParameter = New SqlParameter(1) {}
        args(0) = New SqlParameter("@Id", SqlDbType.Int)
        args(0).Direction = ParameterDirection.Input
        args(0).Value = Id
        ' The Tag argument is sent under the procedure's @mode parameter name.
        args(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        args(1).Direction = ParameterDirection.Input
        args(1).Value = Tag
        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spTagProcessing_Tables", args)
        Return ds
    End Function


End Class
End Namespace
