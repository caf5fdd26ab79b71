' Runs caller-supplied SQL text unchanged and without parameters, returning either the filled
' DataSet or ExecuteNonQuery's affected-row count. Exceptions propagate.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data


Namespace DAL

Public Class QueryAnalyzer


	Public Shared Function ExecuteDataset(ByVal SQL As String) As DataSet

		Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, SQL, Nothing)

		Return ds

	End Function

	Public Shared Function ExecuteNonQuery(ByVal SQL As String) As Integer

		Dim nRows As Integer = SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, SQL, Nothing)

		Return nRows

	End Function

End Class
End Namespace
