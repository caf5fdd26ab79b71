Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors

Namespace DAL
''' <summary>
''' Unlike MachineAttachmentExtended, these methods catch nothing, so SQL exceptions reach the
''' caller.
''' </summary>
Public Class PortfolioTypeExtended
	''' <summary>
	''' Gets any PortfolioType Objects
	''' </summary>
	Public Shared Function SelectAllWithCountOperators() As DataSet

		Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "PortfolioType_SelectAllWithCountOperators", Nothing)

		Return ds

	End Function

	Public Shared Function SelectCountOperators(ByVal portfolioTypeID As Integer) As Integer

		Dim sln(0) As SqlParameter
		sln(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		sln(0).Direction = ParameterDirection.Input
		sln(0).Value = portfolioTypeID
		Dim dta As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select count(*) as sl from OperatorPortfolio where PortfolioTypeID=@Id", sln)
		Return CInt(dta.Tables(0).Rows(0)("sl"))

	End Function


	Public Shared Function getMachineLinks(ByVal portfolioTypeID As Long) As DataTable
		Dim sln(1) As SqlParameter
		' portfolioTypeID is a Long but is sent as Int, so a value outside the Int32 range fails
		' when the command runs.
		sln(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		sln(0).Direction = ParameterDirection.Input
		sln(0).Value = portfolioTypeID
		' No size is given, so the size is taken from the value.
		sln(1) = New Data.SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
		sln(1).Direction = ParameterDirection.Input
		sln(1).Value = "machines"
		Dim dta As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spPortfolioTypeMachineLink", sln)
		Return dta.Tables(0)
	End Function
	''' <summary>
	''' SelectedIds goes through as a single string, and the procedure decides how to parse it.
	''' UpdateLinked is sent as a bit.
	''' </summary>
	Public Shared Sub saveMachineLinks(ByVal portfolioTypeID As Long, ByVal SelectedIds As String, ByVal UpdateLinked As Boolean)
		Dim sln(3) As SqlParameter
		sln(0) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
		sln(0).Direction = ParameterDirection.Input
		sln(0).Value = portfolioTypeID
		sln(1) = New Data.SqlClient.SqlParameter("@Mode", SqlDbType.VarChar)
		sln(1).Direction = ParameterDirection.Input
		sln(1).Value = "save_machines"
		sln(2) = New Data.SqlClient.SqlParameter("@SelectedIds", SqlDbType.VarChar)
		sln(2).Direction = ParameterDirection.Input
		sln(2).Value = SelectedIds
		sln(3) = New Data.SqlClient.SqlParameter("@UpdateLinked", SqlDbType.Bit)
		sln(3).Direction = ParameterDirection.Input
		sln(3).Value = UpdateLinked

		SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "spPortfolioTypeMachineLink", sln)
	End Sub


End Class
End Namespace
