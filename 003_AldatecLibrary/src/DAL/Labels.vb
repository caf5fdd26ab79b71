' Runs the procTags stored procedure with a mode string and an id, and returns the first result
' table; the procedure decides which rows each mode returns.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Namespace DAL

    Public Class Labels

        Public Shared Function getLabels(ByVal Id As Long, ByVal mode As String) As DataTable
            Dim args() As SqlParameter = New SqlParameter(1) {}
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = mode


            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = Id

            Dim ds As DataSet
            ' Only the first table of the result set is returned, and any later tables are
            ' discarded.
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "procTags", args)
            Return ds.Tables(0)
        End Function

    End Class

End Namespace
