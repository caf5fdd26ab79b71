' Data access for portfolio types: counting the operators assigned to a type, and reading and
' saving a type's machine links. None of these methods catch exceptions, so SqlHelper errors reach
' the caller directly. getMachineLinks and saveMachineLinks share spPortfolioTypeMachineLink and
' choose its action through @Mode, "machines" to read and "save_machines" to write.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors

Namespace DAL
Public Class PortfolioTypeExtended
	''' <summary>
	''' Gets any PortfolioType Objects
	''' </summary>
	Public Shared Function SelectAllWithCountOperators() As DataSet

		' Passing Nothing sends no parameters to the procedure.
		Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "PortfolioType_SelectAllWithCountOperators", Nothing)

		Return ds

	End Function

	Public Shared Function SelectCountOperators(ByVal portfolioTypeID As Integer) As Integer

		Dim params(0) As SqlParameter
		params(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = portfolioTypeID
		' count(*) without GROUP BY always yields exactly one row, so the Rows(0) read below
		' cannot miss. A type with no operators gives 0.
		Dim dta As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select count(*) as sl from OperatorPortfolio where PortfolioTypeID=@Id", params)
		' The alias sl in the query text must match the column name read here.
		Return CInt(dta.Tables(0).Rows(0)("sl"))

	End Function


	Public Shared Function getMachineLinks(ByVal portfolioTypeID As Long) As DataTable
		Dim params(1) As SqlParameter
		params(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = portfolioTypeID
		params(1) = New Data.SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = "machines"
		' Only the first result table is returned; any further tables from the procedure are
		' dropped.
		Dim dta As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spPortfolioTypeMachineLink", params)
		Return dta.Tables(0)
	End Function
	''' <summary>
	''' SelectedIds is passed as one VarChar string, and the procedure interprets its contents.
	''' UpdateLinked travels as a Bit.
	''' </summary>
	Public Shared Sub saveMachineLinks(ByVal portfolioTypeID As Long, ByVal SelectedIds As String, ByVal UpdateLinked As Boolean)
		Dim params(3) As SqlParameter
		params(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = portfolioTypeID
		params(1) = New Data.SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = "save_machines"
		params(2) = New Data.SqlClient.SqlParameter("@SelectedIds", SqlDbType.VarChar)
		params(2).Direction = ParameterDirection.Input
		params(2).Value = SelectedIds
		params(3) = New Data.SqlClient.SqlParameter("@UpdateLinked", SqlDbType.Bit)
		params(3).Direction = ParameterDirection.Input
		params(3).Value = UpdateLinked

		' The affected-row count from ExecuteNonQuery is ignored, and nothing is returned to the
		' caller.
		SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "spPortfolioTypeMachineLink", params)
	End Sub


End Class
End Namespace
